/* Shared helpers of the native DLL stand-ins (stubs/native): Windows path mapping, the last
 * Win32 error, memory that a 32-bit handle can hold, and calls into the Mono runtime that loaded
 * the stand-in. Included by each stand-in source; not a DLL of its own. */
#ifndef LAB100_STUB_COMMON_H
#define LAB100_STUB_COMMON_H
#define _GNU_SOURCE
#include <ctype.h>
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/mman.h>
#include <sys/stat.h>
#include <time.h>
#include <unistd.h>

#define EXPORT __attribute__((visibility("default")))
/* Exports a function under a name C cannot spell, such as a C++-mangled DLL entry point. */
#define EXPORT_AS(name) __asm__(name) EXPORT

#define ERROR_SUCCESS 0
#define ERROR_FILE_NOT_FOUND 2
#define ERROR_PATH_NOT_FOUND 3
#define ERROR_ACCESS_DENIED 5
#define ERROR_INVALID_HANDLE 6
#define ERROR_NOT_ENOUGH_MEMORY 8
#define ERROR_MOD_NOT_FOUND 126

/* Mono saves errno after a call declared with SetLastError (every VB Declare), so the Win32 code
 * goes into errno for Marshal.GetLastWin32Error. */
static inline void set_last_error(int code) { errno = code; }

/* "C:\x\y" style path -> host path: backslashes become slashes, a drive letter is dropped, and each
 * component that does not exist as written is matched case-insensitively, as Windows does. */
static void host_path(const char *in, char *out, size_t outsz)
{
    char tmp[4096];
    size_t i, n = 0;
    if (!in) { out[0] = 0; return; }
    if (isalpha((unsigned char)in[0]) && in[1] == ':') in += 2;
    for (i = 0; in[i] && n + 1 < sizeof tmp; i++) tmp[n++] = in[i] == '\\' ? '/' : in[i];
    tmp[n] = 0;
    /* resolve component by component */
    out[0] = 0;
    {
        char built[4096] = "";
        char *save = NULL, *part;
        int absolute = tmp[0] == '/';
        if (absolute) strcpy(built, "/");
        for (part = strtok_r(tmp, "/", &save); part; part = strtok_r(NULL, "/", &save)) {
            char cand[4096];
            struct stat st;
            snprintf(cand, sizeof cand, "%s%s%s", built,
                     (built[0] && built[strlen(built) - 1] != '/') ? "/" : "", part);
            if (stat(cand, &st) != 0) {
                DIR *d = opendir(built[0] ? built : ".");
                struct dirent *e;
                if (d) {
                    while ((e = readdir(d)) != NULL)
                        if (strcasecmp(e->d_name, part) == 0) {
                            snprintf(cand, sizeof cand, "%s%s%s", built,
                                     (built[0] && built[strlen(built) - 1] != '/') ? "/" : "", e->d_name);
                            break;
                        }
                    closedir(d);
                }
            }
            snprintf(built, sizeof built, "%s", cand);
        }
        snprintf(out, outsz, "%s", built);
    }
}

/* Memory below 4 GB, so that the 32-bit Integer the VB code keeps as pointer or handle holds it. */
static void *low_alloc(size_t size)
{
    size_t total = size + 16;
    void *p = MAP_FAILED;
#ifdef MAP_32BIT
    p = mmap(NULL, total, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS | MAP_32BIT, -1, 0);
#endif
    if (p == MAP_FAILED) {
        uintptr_t hint;
        for (hint = 0x10000000u; hint < 0xF0000000u && p == MAP_FAILED; hint += 0x01000000u) {
            p = mmap((void *)hint, total, PROT_READ | PROT_WRITE, MAP_PRIVATE | MAP_ANONYMOUS, -1, 0);
            if (p != MAP_FAILED && (uintptr_t)p + total > 0xFFFFFFFFu) { munmap(p, total); p = MAP_FAILED; }
        }
    }
    if (p == MAP_FAILED) return NULL;
    *(size_t *)p = total;
    return (char *)p + 16;
}

static void low_free(void *q)
{
    if (q) { char *p = (char *)q - 16; munmap(p, *(size_t *)p); }
}

/* ---- calls into the Mono runtime that loaded this library (its embedding API, found with dlsym) */
typedef void MonoObj;
typedef struct {
    void *(*image_loaded)(const char *);
    void *(*class_from_name)(void *, const char *, const char *);
    void *(*method_from_name)(void *, const char *, int);
    MonoObj *(*invoke)(void *, void *, void **, MonoObj **);
    void *(*unbox)(MonoObj *);
    void *(*virtual_method)(MonoObj *, void *);
    MonoObj *(*string_new)(void *, const char *);
    void *(*domain_get)(void);
    void *(*assembly_main)(void);
    void *(*assembly_image)(void *);
    const char *(*image_filename)(void *);
    void *(*object_class)(MonoObj *);
} MonoApi;

static MonoApi *mono_api(void)
{
    static MonoApi api;
    static int state; /* 0 unknown, 1 ok, -1 not under Mono */
    if (state == 0) {
        void *h = RTLD_DEFAULT;
        api.image_loaded = dlsym(h, "mono_image_loaded");
        api.class_from_name = dlsym(h, "mono_class_from_name");
        api.method_from_name = dlsym(h, "mono_class_get_method_from_name");
        api.invoke = dlsym(h, "mono_runtime_invoke");
        api.unbox = dlsym(h, "mono_object_unbox");
        api.virtual_method = dlsym(h, "mono_object_get_virtual_method");
        api.string_new = dlsym(h, "mono_string_new");
        api.domain_get = dlsym(h, "mono_domain_get");
        api.assembly_main = dlsym(h, "mono_assembly_get_main");
        api.assembly_image = dlsym(h, "mono_assembly_get_image");
        api.image_filename = dlsym(h, "mono_image_get_filename");
        api.object_class = dlsym(h, "mono_object_get_class");
        state = (api.image_loaded && api.class_from_name && api.method_from_name && api.invoke &&
                 api.unbox && api.virtual_method &&
                 api.string_new && api.domain_get && api.assembly_main && api.assembly_image &&
                 api.image_filename && api.object_class) ? 1 : -1;
    }
    return state == 1 ? &api : NULL;
}

/* Frees a bitmap or icon handle: under Mono both are GDI+ bitmaps of libgdiplus (Bitmap.GetHbitmap,
 * shell32's SHGetFileInfo). Nonzero when freed, as gdi32 DeleteObject and user32 DestroyIcon answer. */
static int gdip_dispose(void *image)
{
    void *gdip = dlopen("libgdiplus.so.0", RTLD_LAZY);
    int (*dispose)(void *) = gdip ? (int (*)(void *))dlsym(gdip, "GdipDisposeImage") : NULL;
    return image && dispose && dispose(image) == 0;
}

/* Directory of the program's .exe (Windows searches it first for a DLL), or "" if unknown. */
static void exe_dir(char *out, size_t outsz)
{
    MonoApi *m = mono_api();
    out[0] = 0;
    if (m) {
        void *a = m->assembly_main();
        const char *f = a ? m->image_filename(m->assembly_image(a)) : NULL;
        if (f) {
            const char *slash = strrchr(f, '/');
            if (slash) snprintf(out, outsz, "%.*s", (int)(slash - f), f);
        }
    }
}

/* Log file of a stand-in: $<env> if set, else /tmp/<deflt>. One line per call, flushed. */
static void stub_log(const char *env, const char *deflt, const char *fmt, ...)
{
    char path[1024];
    const char *p = getenv(env);
    FILE *f;
    if (p && *p) snprintf(path, sizeof path, "%s", p);
    else snprintf(path, sizeof path, "/tmp/%s", deflt);
    f = fopen(path, "a");
    if (f) {
        struct timespec ts;
        struct tm tmv;
        va_list ap;
        clock_gettime(CLOCK_REALTIME, &ts);
        localtime_r(&ts.tv_sec, &tmv);
        fprintf(f, "%04d-%02d-%02d %02d:%02d:%02d.%03ld ", tmv.tm_year + 1900, tmv.tm_mon + 1, tmv.tm_mday,
                tmv.tm_hour, tmv.tm_min, tmv.tm_sec, ts.tv_nsec / 1000000);
        va_start(ap, fmt);
        vfprintf(f, fmt, ap);
        va_end(ap);
        fputc('\n', f);
        fclose(f);
    }
}

/* Copies UTF-8 text into a buffer of nmax bytes that VB pre-filled (ByVal String of a Declare),
 * NUL-terminated, cut on a character boundary. Returns the characters copied (UTF-16 units). */
static int copy_out(char *buf, int nmax, const char *text)
{
    int n = 0, chars = 0;
    if (!buf || nmax <= 0) return 0;
    while (text[n]) {
        int len = 1;
        unsigned char c = (unsigned char)text[n];
        if (c >= 0xF0) len = 4; else if (c >= 0xE0) len = 3; else if (c >= 0xC0) len = 2;
        if (n + len > nmax - 1) break;
        memcpy(buf + n, text + n, len);
        n += len;
        chars += len == 4 ? 2 : 1;
    }
    buf[n] = 0;
    return chars;
}
/* The disc in this machine's CD drive (winmm mciSendString, cdrip): none, unless $LAB100_CD_DISC
 * names a folder whose .wav files, in name order, stand for the disc's audio tracks. Fills up to
 * max track paths and lengths in milliseconds; returns the number of tracks. */
static int wav_cmp(const void *a, const void *b) { return strcmp(*(char *const *)a, *(char *const *)b); }
static int disc_tracks(char paths[][4096], int *ms, int max)
{
    const char *dir = getenv("LAB100_CD_DISC");
    char *names[99];
    int n = 0, i;
    DIR *d;
    struct dirent *e;
    if (!dir || !*dir || !(d = opendir(dir))) return 0;
    while ((e = readdir(d)) != NULL && n < 99 && n < max) {
        size_t len = strlen(e->d_name);
        if (len > 4 && strcasecmp(e->d_name + len - 4, ".wav") == 0) names[n++] = strdup(e->d_name);
    }
    closedir(d);
    qsort(names, (size_t)n, sizeof(char *), wav_cmp);
    for (i = 0; i < n; i++) {
        unsigned char h[44] = { 0 };
        FILE *f;
        snprintf(paths[i], 4096, "%s/%s", dir, names[i]);
        free(names[i]);
        ms[i] = 0;
        if ((f = fopen(paths[i], "rb")) != NULL) {
            struct stat st;
            if (fread(h, 1, 44, f) == 44 && fstat(fileno(f), &st) == 0) {
                unsigned rate = h[28] | h[29] << 8 | h[30] << 16 | (unsigned)h[31] << 24; /* bytes per second */
                if (rate) ms[i] = (int)((double)(st.st_size - 44) * 1000.0 / rate);
            }
            fclose(f);
        }
    }
    return n;
}
#endif
