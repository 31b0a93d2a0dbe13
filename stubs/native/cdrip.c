/* Stand-in for CDRip.dll (the maker's CD ripping library) under Mono on Linux: the entry points
 * that 003_Lab100GUI calls (RIP_Open, RIP_SetProgressCallBack, RIP_ExtractTrack, RIP_Close). The
 * CD drive is a device: it holds no disc, so RIP_Open fails, unless $LAB100_CD_DISC names a folder
 * of .wav files standing for the tracks; then RIP_ExtractTrack copies track n (1-based) to the
 * path given and reports progress through the callback. */
#include "common.h"

typedef int (*ProgressCallback)(int track, int percent);
static ProgressCallback progress;
static int opened;

EXPORT int RIP_Open(int drive)
{
    char paths[1][4096];
    int ms[1];
    (void)drive;
    opened = disc_tracks(paths, ms, 1) > 0;
    return opened;
}

EXPORT int RIP_SetProgressCallBack(ProgressCallback cb) { progress = cb; return 1; }

EXPORT int RIP_ExtractTrack(int track, const char *path)
{
    static char paths[99][4096];
    int ms[99], n = disc_tracks(paths, ms, 99);
    char out[4096], buf[65536];
    FILE *in, *o;
    size_t r;
    long total, done = 0;
    if (!opened || track < 1 || track > n) return 0;
    host_path(path, out, sizeof out);
    if (!(in = fopen(paths[track - 1], "rb"))) return 0;
    if (!(o = fopen(out, "wb"))) { fclose(in); return 0; }
    fseek(in, 0, SEEK_END);
    total = ftell(in);
    fseek(in, 0, SEEK_SET);
    while ((r = fread(buf, 1, sizeof buf, in)) > 0) {
        fwrite(buf, 1, r, o);
        done += (long)r;
        if (progress) progress(track, (int)(total ? done * 100 / total : 100));
    }
    fclose(in);
    fclose(o);
    return 1;
}

EXPORT int RIP_Close(void) { opened = 0; return 1; }
