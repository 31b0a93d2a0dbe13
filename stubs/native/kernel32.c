/* Stand-in for kernel32.dll under Mono on Linux: the entry points that 002_Config and
 * 003_Lab100GUI declare and call, doing the work on this machine.
 * - LoadLibraryA/FreeLibrary: a name is looked for as written (backslashes and letter case mapped),
 *   then in the program's folder and the current folder. A plain-text language table (lines
 *   "<id><TAB><text>", see Lab100Eng.txt) is read for LoadStringA; another DLL name loads the
 *   stand-in lib<name>.so from the same folder (SYSMAN.DLL -> libsysman.so).
 * - The private profile (INI) functions read and write the file for real, keeping its encoding:
 *   UTF-16LE with BOM (Lab100.ECF), or 8-bit; strings cross as UTF-8, which is Mono's ANSI.
 * - Drives: "C:\" is this machine's root (fixed), "D:\" its CD drive (see winmm.c for the disc).
 * - Memory handles are addresses below 4 GB, since the VB code keeps them in 32-bit Integers. */
#include "common.h"
#include <fcntl.h>

/* ------------------------------------------------------------------ modules */
typedef struct { unsigned id; char *text; } Str;
typedef struct { int refs; char path[4096]; void *dl; Str *strs; int nstrs; } Module;
#define MAX_MODULES 64
static Module modules[MAX_MODULES];

static int is_elf(const char *path)
{
    unsigned char b[4] = { 0 };
    FILE *f = fopen(path, "rb");
    if (!f) return 0;
    if (fread(b, 1, 4, f) != 4) b[0] = 0;
    fclose(f);
    return b[0] == 0x7f && b[1] == 'E' && b[2] == 'L' && b[3] == 'F';
}

/* "<id>\t<text>" per line; \n, \t and \\ in the text stand for newline, tab and backslash. */
static int load_table(Module *m)
{
    FILE *f = fopen(m->path, "rb");
    char line[8192];
    if (!f) return 0;
    while (fgets(line, sizeof line, f)) {
        char *tab = strchr(line, '\t'), *src, *dst;
        size_t n;
        if (!tab || !isdigit((unsigned char)line[0])) continue;
        *tab = 0;
        n = strlen(tab + 1);
        while (n && (tab[1 + n - 1] == '\n' || tab[1 + n - 1] == '\r')) tab[1 + --n] = 0;
        for (src = dst = tab + 1; *src; src++) {
            if (*src == '\\' && src[1]) {
                src++;
                *dst++ = *src == 'n' ? '\n' : *src == 't' ? '\t' : *src;
            } else *dst++ = *src;
        }
        *dst = 0;
        m->strs = realloc(m->strs, sizeof(Str) * (m->nstrs + 1));
        m->strs[m->nstrs].id = (unsigned)strtoul(line, NULL, 10);
        m->strs[m->nstrs].text = strdup(tab + 1);
        m->nstrs++;
    }
    fclose(f);
    return 1;
}

static int exists(const char *p) { struct stat st; return stat(p, &st) == 0 && S_ISREG(st.st_mode); }

/* the stand-in for a DLL that is not on disk: lib<name without extension, lower case>.so */
static int stand_in_for(const char *path, char *out, size_t outsz)
{
    const char *slash = strrchr(path, '/');
    char base[256];
    size_t i;
    snprintf(base, sizeof base, "%s", slash ? slash + 1 : path);
    for (i = 0; base[i]; i++) base[i] = (char)tolower((unsigned char)base[i]);
    if (strlen(base) > 4 && strcmp(base + strlen(base) - 4, ".dll") == 0) base[strlen(base) - 4] = 0;
    snprintf(out, outsz, "%.*slib%s.so", slash ? (int)(slash - path + 1) : 0, path, base);
    return exists(out);
}

EXPORT int LoadLibraryA(const char *name)
{
    char path[4096] = "", cand[4096], dir[4096], so[4096];
    int i, free_slot = -1;
    if (!name || !*name) { set_last_error(ERROR_MOD_NOT_FOUND); return 0; }
    if (strchr(name, '/') || strchr(name, '\\')) {
        host_path(name, cand, sizeof cand);
        if (exists(cand) || stand_in_for(cand, so, sizeof so)) snprintf(path, sizeof path, "%s", cand);
    } else {
        const char *dirs[2];
        int d;
        exe_dir(dir, sizeof dir);
        dirs[0] = dir;
        dirs[1] = ".";
        for (d = 0; d < 2 && !path[0]; d++) {
            char joined[4096];
            if (!dirs[d][0]) continue;
            snprintf(joined, sizeof joined, "%s/%s", dirs[d], name);
            host_path(joined, cand, sizeof cand);
            if (exists(cand) || stand_in_for(cand, so, sizeof so)) snprintf(path, sizeof path, "%s", cand);
        }
    }
    if (!path[0]) { set_last_error(ERROR_MOD_NOT_FOUND); return 0; }
    for (i = 0; i < MAX_MODULES; i++) {
        if (modules[i].refs && strcmp(modules[i].path, path) == 0) { modules[i].refs++; return i + 1; }
        if (!modules[i].refs && free_slot < 0) free_slot = i;
    }
    if (free_slot < 0) { set_last_error(ERROR_NOT_ENOUGH_MEMORY); return 0; }
    {
        Module *m = &modules[free_slot];
        memset(m, 0, sizeof *m);
        snprintf(m->path, sizeof m->path, "%s", path);
        if (!exists(path)) {
            stand_in_for(path, so, sizeof so);
            m->dl = dlopen(so, RTLD_NOW);
        } else if (is_elf(path)) m->dl = dlopen(path, RTLD_NOW);
        else if (!load_table(m)) { set_last_error(ERROR_ACCESS_DENIED); return 0; }
        if (!m->dl && !m->strs && (exists(path) ? is_elf(path) : 1)) { set_last_error(ERROR_MOD_NOT_FOUND); return 0; }
        m->refs = 1;
    }
    set_last_error(0);
    return free_slot + 1;
}

EXPORT int FreeLibrary(int h)
{
    Module *m;
    int i;
    if (h < 1 || h > MAX_MODULES || !modules[h - 1].refs) { set_last_error(ERROR_INVALID_HANDLE); return 0; }
    m = &modules[h - 1];
    if (--m->refs == 0) {
        for (i = 0; i < m->nstrs; i++) free(m->strs[i].text);
        free(m->strs);
        if (m->dl) dlclose(m->dl);
        memset(m, 0, sizeof *m);
    }
    return 1;
}

/* For user32 LoadStringA: the text of a string id in a loaded table, or NULL. */
EXPORT const char *lab100_module_string(int h, unsigned id)
{
    int i;
    if (h < 1 || h > MAX_MODULES || !modules[h - 1].refs) return NULL;
    for (i = 0; i < modules[h - 1].nstrs; i++)
        if (modules[h - 1].strs[i].id == id) return modules[h - 1].strs[i].text;
    return NULL;
}

/* ------------------------------------------------------------------ time */
EXPORT void Sleep(int ms)
{
    struct timespec ts = { ms / 1000, (long)(ms % 1000) * 1000000L };
    if (ms < 0) return;
    while (nanosleep(&ts, &ts) != 0 && errno == EINTR) {}
}

EXPORT int GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int)(uint32_t)((uint64_t)ts.tv_sec * 1000u + ts.tv_nsec / 1000000);
}

/* the code that the last failing stand-in call set (see set_last_error) */
EXPORT int GetLastError(void) { return errno; }

/* ------------------------------------------------------------------ drives */
EXPORT int GetLogicalDriveStringsA(int n, char *buf)
{
    static const char drives[] = "C:\\\0D:\\\0";
    if (n < (int)sizeof drives) return (int)sizeof drives;
    memcpy(buf, drives, sizeof drives);
    return (int)sizeof drives - 1;
}

EXPORT int GetDriveTypeA(const char *root)
{
    if (!root || !*root) return 3;                       /* the current drive: fixed */
    if (toupper((unsigned char)root[0]) == 'C' && root[1] == ':') return 3; /* DRIVE_FIXED */
    if (toupper((unsigned char)root[0]) == 'D' && root[1] == ':') return 5; /* DRIVE_CDROM */
    if (root[0] == '\\' && root[1] == '\\') return 4;    /* DRIVE_REMOTE */
    return 1;                                            /* DRIVE_NO_ROOT_DIR */
}

/* ------------------------------------------------------------------ memory */
EXPORT int LocalAlloc(int flags, int size) { void *p = low_alloc(size > 0 ? (size_t)size : 1); (void)flags; return (int)(uintptr_t)p; }
EXPORT int LocalLock(int h) { return h; }
EXPORT int LocalUnlock(int h) { (void)h; set_last_error(0); return 0; }
EXPORT int LocalFree(int h) { low_free((void *)(uintptr_t)(unsigned)h); return 0; }
EXPORT int GlobalAlloc(int flags, int size) { return LocalAlloc(flags, size); }
EXPORT int GlobalLock(int h) { return h; }
EXPORT int GlobalFree(int h) { return LocalFree(h); }
EXPORT void RtlMoveMemory(void *dst, const void *src, int n) { if (n > 0) memmove(dst, src, (size_t)n); }

/* ------------------------------------------------------------------ files (clsMP3Writer) */
#define GENERIC_READ 0x80000000u
#define GENERIC_WRITE 0x40000000u
EXPORT int CreateFileA(const char *name, unsigned access, int share, void *sa, int disp, int attrs, int tmpl)
{
    char p[4096];
    int flags = 0, fd;
    (void)share; (void)sa; (void)attrs; (void)tmpl;
    host_path(name, p, sizeof p);
    flags = (access & GENERIC_WRITE) ? ((access & GENERIC_READ) ? O_RDWR : O_WRONLY) : O_RDONLY;
    switch (disp) {
    case 1: flags |= O_CREAT | O_EXCL; break;  /* CREATE_NEW */
    case 2: flags |= O_CREAT | O_TRUNC; break; /* CREATE_ALWAYS */
    case 4: flags |= O_CREAT; break;           /* OPEN_ALWAYS */
    case 5: flags |= O_TRUNC; break;           /* TRUNCATE_EXISTING */
    default: break;                            /* OPEN_EXISTING */
    }
    fd = open(p, flags, 0666);
    if (fd < 0) { set_last_error(errno == ENOENT ? ERROR_FILE_NOT_FOUND : ERROR_ACCESS_DENIED); return -1; }
    set_last_error(0);
    return fd + 1000;  /* never 0 or -1 (INVALID_HANDLE_VALUE) */
}
EXPORT int WriteFile(int h, const void *buf, int n, int *written, void *ov)
{
    ssize_t w = write(h - 1000, buf, n > 0 ? (size_t)n : 0);
    (void)ov;
    if (written) *written = w < 0 ? 0 : (int)w;
    return w >= 0;
}
EXPORT int ReadFile(int h, void *buf, int n, int *got, void *ov)
{
    ssize_t r = read(h - 1000, buf, n > 0 ? (size_t)n : 0);
    (void)ov;
    if (got) *got = r < 0 ? 0 : (int)r;
    return r >= 0;
}
EXPORT int SetFilePointer(int h, int dist, int *high, int method)
{
    off_t off = (off_t)dist;
    if (high) off = (off_t)(((int64_t)*high << 32) | (uint32_t)dist);
    off = lseek(h - 1000, off, method == 1 ? SEEK_CUR : method == 2 ? SEEK_END : SEEK_SET);
    if (off < 0) return -1;
    if (high) *high = (int)((int64_t)off >> 32);
    return (int)(uint32_t)off;
}
EXPORT int CloseHandle(int h) { return close(h - 1000) == 0; }

/* ------------------------------------------------------------------ private profile (INI) files */
typedef struct { char **lines; int n; int utf16; int bom8; } Ini;

static void ini_free(Ini *ini) { int i; for (i = 0; i < ini->n; i++) free(ini->lines[i]); free(ini->lines); }

static void ini_add(Ini *ini, int at, const char *s)
{
    ini->lines = realloc(ini->lines, sizeof(char *) * (ini->n + 1));
    memmove(ini->lines + at + 1, ini->lines + at, sizeof(char *) * (ini->n - at));
    ini->lines[at] = strdup(s);
    ini->n++;
}

static void ini_del(Ini *ini, int at) { free(ini->lines[at]); memmove(ini->lines + at, ini->lines + at + 1, sizeof(char *) * (ini->n - at - 1)); ini->n--; }

/* UTF-16LE (after the BOM) -> UTF-8 */
static char *utf16_to_utf8(const unsigned char *b, size_t len)
{
    char *out = malloc(len * 2 + 1), *o = out;
    size_t i;
    for (i = 0; i + 1 < len; i += 2) {
        unsigned c = b[i] | (b[i + 1] << 8);
        if (c >= 0xD800 && c < 0xDC00 && i + 3 < len) {
            unsigned c2 = b[i + 2] | (b[i + 3] << 8);
            c = 0x10000 + ((c - 0xD800) << 10) + (c2 - 0xDC00);
            i += 2;
        }
        if (c < 0x80) *o++ = (char)c;
        else if (c < 0x800) { *o++ = (char)(0xC0 | c >> 6); *o++ = (char)(0x80 | (c & 0x3F)); }
        else if (c < 0x10000) { *o++ = (char)(0xE0 | c >> 12); *o++ = (char)(0x80 | ((c >> 6) & 0x3F)); *o++ = (char)(0x80 | (c & 0x3F)); }
        else { *o++ = (char)(0xF0 | c >> 18); *o++ = (char)(0x80 | ((c >> 12) & 0x3F)); *o++ = (char)(0x80 | ((c >> 6) & 0x3F)); *o++ = (char)(0x80 | (c & 0x3F)); }
    }
    *o = 0;
    return out;
}

static void ini_load(const char *file, Ini *ini, char *path, size_t pathsz)
{
    FILE *f;
    unsigned char *data = NULL;
    size_t len = 0, cap = 0, r;
    char *text, *p, *save = NULL;
    memset(ini, 0, sizeof *ini);
    host_path(file, path, pathsz);
    f = fopen(path, "rb");
    if (!f) return;
    do {
        if (len + 4096 > cap) data = realloc(data, cap = cap * 2 + 8192);
        r = fread(data + len, 1, 4096, f);
        len += r;
    } while (r > 0);
    fclose(f);
    if (len >= 2 && data[0] == 0xFF && data[1] == 0xFE) { ini->utf16 = 1; text = utf16_to_utf8(data + 2, len - 2); }
    else {
        size_t skip = (len >= 3 && data[0] == 0xEF && data[1] == 0xBB && data[2] == 0xBF) ? 3 : 0;
        ini->bom8 = skip != 0;
        text = malloc(len - skip + 1);
        memcpy(text, data + skip, len - skip);
        text[len - skip] = 0;
    }
    free(data);
    /* split on \n keeping empty lines */
    for (p = text;;) {
        char *nl = strchr(p, '\n');
        if (nl) *nl = 0;
        if (strlen(p) && p[strlen(p) - 1] == '\r') p[strlen(p) - 1] = 0;
        if (nl || *p) ini_add(ini, ini->n, p);
        if (!nl) break;
        p = nl + 1;
    }
    (void)save;
    free(text);
}

static int ini_save(const char *path, Ini *ini)
{
    FILE *f = fopen(path, "wb");
    int i;
    if (!f) { set_last_error(errno == ENOENT ? ERROR_PATH_NOT_FOUND : ERROR_ACCESS_DENIED); return 0; }
    if (ini->utf16) fputc(0xFF, f), fputc(0xFE, f);
    if (ini->bom8) fputs("\xEF\xBB\xBF", f);
    for (i = 0; i < ini->n; i++) {
        char line[8192];
        const unsigned char *s;
        snprintf(line, sizeof line, "%s\r\n", ini->lines[i]);
        if (!ini->utf16) { fputs(line, f); continue; }
        for (s = (const unsigned char *)line; *s;) {
            unsigned c = *s++;
            if (c >= 0xF0) { c = (c & 7) << 18; c |= (*s++ & 0x3F) << 12; c |= (*s++ & 0x3F) << 6; c |= *s++ & 0x3F; }
            else if (c >= 0xE0) { c = (c & 0xF) << 12; c |= (*s++ & 0x3F) << 6; c |= *s++ & 0x3F; }
            else if (c >= 0xC0) { c = (c & 0x1F) << 6; c |= *s++ & 0x3F; }
            if (c >= 0x10000) {
                unsigned hi = 0xD800 + ((c - 0x10000) >> 10), lo = 0xDC00 + ((c - 0x10000) & 0x3FF);
                fputc(hi & 0xFF, f); fputc(hi >> 8, f); fputc(lo & 0xFF, f); fputc(lo >> 8, f);
            } else { fputc(c & 0xFF, f); fputc(c >> 8, f); }
        }
    }
    fclose(f);
    set_last_error(0);
    return 1;
}

static void trim(const char *s, size_t n, char *out, size_t outsz)
{
    while (n && isspace((unsigned char)*s)) s++, n--;
    while (n && isspace((unsigned char)s[n - 1])) n--;
    snprintf(out, outsz, "%.*s", (int)n, s);
}

/* section header name of line i, or 0 */
static int is_section(const char *line, char *name, size_t namesz)
{
    char t[4096], *end;
    trim(line, strlen(line), t, sizeof t);
    if (t[0] != '[' || !(end = strchr(t, ']'))) return 0;
    trim(t + 1, (size_t)(end - t - 1), name, namesz);
    return 1;
}

static int find_section(Ini *ini, const char *sec)
{
    int i;
    char name[4096];
    for (i = 0; i < ini->n; i++)
        if (is_section(ini->lines[i], name, sizeof name) && strcasecmp(name, sec) == 0) return i;
    return -1;
}

/* end (exclusive) of the section starting at line s */
static int section_end(Ini *ini, int s)
{
    char name[4096];
    int i;
    for (i = s + 1; i < ini->n; i++) if (is_section(ini->lines[i], name, sizeof name)) break;
    return i;
}

/* key of a "key=value" line, value into val; 0 for comments and other lines */
static int split_kv(const char *line, char *key, size_t keysz, char *val, size_t valsz)
{
    const char *eq = strchr(line, '=');
    char t[4096];
    trim(line, strlen(line), t, sizeof t);
    if (!t[0] || t[0] == ';' || t[0] == '[') return 0;
    if (!eq) { trim(line, strlen(line), key, keysz); val[0] = 0; return 1; }
    trim(line, (size_t)(eq - line), key, keysz);
    trim(eq + 1, strlen(eq + 1), val, valsz);
    {
        size_t n = strlen(val);
        if (n >= 2 && (val[0] == '"' || val[0] == '\'') && val[n - 1] == val[0]) { memmove(val, val + 1, n - 2); val[n - 2] = 0; }
    }
    return 1;
}

/* writes a NUL-separated list ending in a double NUL; returns the count as Windows does */
static int copy_list(char *buf, int size, char **items, int n)
{
    int pos = 0, i;
    if (!buf || size <= 0) return 0;
    if (size < 2) { buf[0] = 0; return 0; }
    for (i = 0; i < n; i++) {
        int len = (int)strlen(items[i]);
        if (pos + len + 2 > size) {
            int room = size - 2 - pos;
            if (room > 0) { memcpy(buf + pos, items[i], room); pos += room; }
            buf[pos] = 0; buf[pos + 1] = 0;
            return size - 2;
        }
        memcpy(buf + pos, items[i], len + 1);
        pos += len + 1;
    }
    buf[pos] = 0;
    if (pos == 0) buf[1] = 0;
    return pos;
}

EXPORT int GetPrivateProfileStringA(const char *sec, const char *key, const char *def, char *buf, int size, const char *file)
{
    Ini ini;
    char path[4096], k[4096], v[8192];
    int s, e, i, n = 0, ret;
    char **items;
    ini_load(file, &ini, path, sizeof path);
    items = malloc(sizeof(char *) * (ini.n + 1));
    if (!sec) {
        for (i = 0; i < ini.n; i++) if (is_section(ini.lines[i], k, sizeof k)) items[n++] = strdup(k);
        ret = copy_list(buf, size, items, n);
    } else if ((s = find_section(&ini, sec)) >= 0 && !key) {
        e = section_end(&ini, s);
        for (i = s + 1; i < e; i++) if (split_kv(ini.lines[i], k, sizeof k, v, sizeof v)) items[n++] = strdup(k);
        ret = copy_list(buf, size, items, n);
    } else {
        const char *found = NULL;
        char d[4096];
        if (s >= 0 && key) {
            e = section_end(&ini, s);
            for (i = s + 1; i < e && !found; i++)
                if (split_kv(ini.lines[i], k, sizeof k, v, sizeof v) && strcasecmp(k, key) == 0) found = v;
        }
        if (!found) { trim(def ? def : "", def ? strlen(def) : 0, d, sizeof d); found = d; }
        if (!key && s < 0) { if (buf && size > 1) buf[0] = buf[1] = 0; ret = 0; }
        else ret = copy_out(buf, size, found);
        set_last_error(found == d ? ERROR_FILE_NOT_FOUND : 0);
    }
    for (i = 0; i < n; i++) free(items[i]);
    free(items);
    ini_free(&ini);
    return ret;
}

EXPORT int GetPrivateProfileIntA(const char *sec, const char *key, int def, const char *file)
{
    char buf[64];
    GetPrivateProfileStringA(sec, key, "", buf, sizeof buf, file);
    if (!buf[0]) return def;
    return (int)strtol(buf, NULL, 10);
}

EXPORT int GetPrivateProfileSectionA(const char *sec, char *buf, int size, const char *file)
{
    Ini ini;
    char path[4096], name[4096], t[8192];
    int s, e, i, n = 0, ret;
    char **items;
    ini_load(file, &ini, path, sizeof path);
    items = malloc(sizeof(char *) * (ini.n + 1));
    if ((s = find_section(&ini, sec ? sec : "")) >= 0) {
        e = section_end(&ini, s);
        for (i = s + 1; i < e; i++) {
            trim(ini.lines[i], strlen(ini.lines[i]), t, sizeof t);
            if (t[0] && t[0] != ';' && !is_section(t, name, sizeof name)) items[n++] = strdup(t);
        }
    }
    ret = copy_list(buf, size, items, n);
    for (i = 0; i < n; i++) free(items[i]);
    free(items);
    ini_free(&ini);
    return ret;
}

EXPORT int GetPrivateProfileSectionNamesA(char *buf, int size, const char *file)
{
    return GetPrivateProfileStringA(NULL, NULL, NULL, buf, size, file);
}

EXPORT int WritePrivateProfileStringA(const char *sec, const char *key, const char *val, const char *file)
{
    Ini ini;
    char path[4096], k[4096], v[8192], line[8192];
    int s, e, i, ok;
    if (!sec) { set_last_error(87); return 0; }
    ini_load(file, &ini, path, sizeof path);
    s = find_section(&ini, sec);
    if (!key) {                                   /* delete the section */
        if (s >= 0) { e = section_end(&ini, s); while (e-- > s) ini_del(&ini, s); }
    } else {
        if (s < 0) {
            if (!val) { ini_free(&ini); return 1; }
            snprintf(line, sizeof line, "[%s]", sec);
            ini_add(&ini, ini.n, line);
            s = ini.n - 1;
        }
        e = section_end(&ini, s);
        for (i = s + 1; i < e; i++)
            if (split_kv(ini.lines[i], k, sizeof k, v, sizeof v) && strcasecmp(k, key) == 0) break;
        if (!val) { if (i < e) ini_del(&ini, i); }
        else {
            snprintf(line, sizeof line, "%s=%s", key, val);
            if (i < e) { free(ini.lines[i]); ini.lines[i] = strdup(line); }
            else {
                while (e > s + 1 && !ini.lines[e - 1][0]) e--; /* before the blank lines that close it */
                ini_add(&ini, e, line);
            }
        }
    }
    ok = ini_save(path, &ini);
    ini_free(&ini);
    return ok;
}

/* lines: "key=value\0key=value\0\0"; replaces the section's contents */
EXPORT int WritePrivateProfileSectionA(const char *sec, const char *lines, const char *file)
{
    Ini ini;
    char path[4096], line[4096];
    int s, e, ok;
    const char *p;
    if (!sec) { set_last_error(87); return 0; }
    ini_load(file, &ini, path, sizeof path);
    s = find_section(&ini, sec);
    if (s >= 0) { e = section_end(&ini, s); while (--e > s) ini_del(&ini, s + 1); }
    else if (lines) { snprintf(line, sizeof line, "[%s]", sec); ini_add(&ini, ini.n, line); s = ini.n - 1; }
    if (!lines) { if (s >= 0) ini_del(&ini, s); }
    else for (p = lines, e = s + 1; *p; p += strlen(p) + 1) ini_add(&ini, e++, p);
    ok = ini_save(path, &ini);
    ini_free(&ini);
    return ok;
}

EXPORT int FormatMessageA(int flags, void *src, int id, int lang, char *buf, int size, void *args)
{
    char msg[256];
    (void)flags; (void)src; (void)lang; (void)args;
    snprintf(msg, sizeof msg, "%s\r\n", id ? strerror(id) : "The operation completed successfully.");
    return copy_out(buf, size, msg);
}
