/* Stand-in for pcm2wav.dll, the maker's native PCM-to-WAV collector that
   001_AudioConvert/src/PCM2Wave_32bit.cs imports (init_dll, convert, end_all_collects).
   Built on this machine by the Makefile beside it; Mono loads it for DllImport("pcm2wav.dll") as
   libpcm2wav.so from AudioConvert.dll's folder.
   convert() copies a raw 32 kHz 16-bit mono .pcm file into a WAV file. In background mode it returns
   at once and a thread follows the growing file until end_all_collects(), which takes what is left,
   finishes every WAV and returns when all are done. Backslashes in paths become slashes. */
#include <pthread.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

typedef struct job { char *from, *to; int follow; volatile int stop; pthread_t thread; struct job *next; } job;

static job *jobs;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

static void put32(unsigned char *p, uint32_t v) { p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24; }

/* 44-byte header: PCM, 1 channel, 32000 Hz, 64000 bytes/s, block 2, 16 bits, n data bytes. */
static void header(FILE *f, uint32_t n)
{
    unsigned char h[44];
    memcpy(h, "RIFF", 4); put32(h + 4, 36 + n); memcpy(h + 8, "WAVEfmt ", 8);
    put32(h + 16, 16); put32(h + 20, 1 | 1 << 16); put32(h + 24, 32000); put32(h + 28, 64000);
    put32(h + 32, 2 | 16 << 16); memcpy(h + 36, "data", 4); put32(h + 40, n);
    fseek(f, 0, SEEK_SET); fwrite(h, 1, 44, f); fseek(f, 0, SEEK_END); fflush(f);
}

static char *unixpath(const char *s)
{
    char *p, *d = strdup(s);
    for (p = d; *p; p++) if (*p == '\\') *p = '/';
    return d;
}

static void *collect(void *arg)
{
    job *j = arg;
    FILE *in = fopen(j->from, "rb"), *out = in ? fopen(j->to, "wb") : NULL;
    char buf[64000];
    uint32_t size = 0;
    if (out) {
        header(out, 0);
        for (;;) {
            int last = j->stop || !j->follow;    /* seen before the read: nothing written earlier is lost */
            size_t n = fread(buf, 1, sizeof buf, in);
            if (n) { fwrite(buf, 1, n, out); size += n; header(out, size); continue; }
            if (last) break;
            clearerr(in);
            usleep(10000);
        }
        fclose(out);
    }
    if (in) fclose(in);
    return NULL;
}

void init_dll(void) { }    /* nothing to set up: each collect keeps its own state */

void convert(const char *from_pcm, const char *to_wave, int background_collect_mode)
{
    job *j = calloc(1, sizeof *j);
    j->from = unixpath(from_pcm);
    j->to = unixpath(to_wave);
    j->follow = background_collect_mode;
    if (!background_collect_mode) {
        collect(j);
        free(j->from); free(j->to); free(j);
        return;
    }
    pthread_mutex_lock(&lock);
    pthread_create(&j->thread, NULL, collect, j);
    j->next = jobs;
    jobs = j;
    pthread_mutex_unlock(&lock);
}

void end_all_collects(void)
{
    job *j, *next;
    pthread_mutex_lock(&lock);
    for (j = jobs; j; j = j->next) j->stop = 1;
    j = jobs;
    jobs = NULL;
    pthread_mutex_unlock(&lock);
    for (; j; j = next) {
        next = j->next;
        pthread_join(j->thread, NULL);
        free(j->from); free(j->to); free(j);
    }
}
