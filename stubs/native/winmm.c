/* Stand-in for winmm.dll under Mono on Linux: the entry points that 003_Lab100GUI calls.
 * - timeGetTime: milliseconds of this machine's monotonic clock.
 * - mciSendStringA: the "cdaudio" device of frmCDPlayer. The CD drive is a device: it holds no
 *   disc ("status ... number of tracks" answers "device not ready"), unless $LAB100_CD_DISC names
 *   a folder of .wav files standing for the tracks; then the play position runs with the clock
 *   (no sound is played).
 * - mixer*: a device too: one mixer whose speaker output has line-in and microphone inputs, each
 *   line with a volume (0-65535) and a mute control, kept in memory. */
#include "common.h"

EXPORT int timeGetTime(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int)(uint32_t)((uint64_t)ts.tv_sec * 1000u + ts.tv_nsec / 1000000);
}

/* ------------------------------------------------------------------ MCI cdaudio */
#define MCIERR_BASE 256
#define MCIERR_UNRECOGNIZED_COMMAND (MCIERR_BASE + 5)
#define MCIERR_OUTOFRANGE (MCIERR_BASE + 26)
#define MCIERR_DEVICE_NOT_READY (MCIERR_BASE + 20)
#define MCIERR_INVALID_DEVICE_NAME (MCIERR_BASE + 7)

static int cd_open, cd_tmsf, cd_playing, cd_paused, cd_pos_ms; /* position when not playing */
static uint32_t cd_play_start;                      /* timeGetTime when play began */
static int cd_ntracks, cd_len[99];
static char cd_paths[99][4096];

static int total_ms(void) { int i, t = 0; for (i = 0; i < cd_ntracks; i++) t += cd_len[i]; return t; }
static int track_start(int t) { int i, s = 0; for (i = 0; i < t - 1 && i < cd_ntracks; i++) s += cd_len[i]; return s; }

static int position(void)
{
    int p = cd_pos_ms;
    if (cd_playing) {
        p += (int)((uint32_t)timeGetTime() - cd_play_start);
        if (p >= total_ms()) { p = total_ms(); cd_playing = 0; cd_pos_ms = p; }
    }
    return p;
}

static int current_track(int pos)
{
    int t;
    for (t = 1; t < cd_ntracks && pos >= track_start(t + 1); t++) {}
    return t;
}

static void msf(int ms, char *out, size_t n) /* mm:ss:ff, 75 frames a second */
{
    snprintf(out, n, "%02d:%02d:%02d", ms / 60000, (ms / 1000) % 60, (ms % 1000) * 75 / 1000);
}

static int mci_reply(char *ret, int retlen, const char *text)
{
    if (ret && retlen > 0) copy_out(ret, retlen, text);
    return 0;
}

EXPORT int mciSendStringA(const char *cmd, char *ret, int retlen, int hwnd)
{
    char c[1024], out[64];
    char *w[16], *save = NULL, *tok;
    int n = 0, i;
    (void)hwnd;
    snprintf(c, sizeof c, "%s", cmd ? cmd : "");
    for (i = 0; c[i]; i++) c[i] = (char)tolower((unsigned char)c[i]);
    for (tok = strtok_r(c, " \t", &save); tok && n < 16; tok = strtok_r(NULL, " \t", &save))
        if (strcmp(tok, "wait") && strcmp(tok, "notify")) w[n++] = tok;
    if (n == 0) return MCIERR_UNRECOGNIZED_COMMAND;
    if (!strcmp(w[0], "close")) { cd_open = 0; cd_playing = 0; return 0; }
    if (!strcmp(w[0], "open")) {
        int cdaudio = 0;
        for (i = 1; i < n; i++) if (!strcmp(w[i], "cdaudio")) cdaudio = 1;
        if (!cdaudio) return MCIERR_INVALID_DEVICE_NAME;
        cd_open = 1; cd_playing = 0; cd_pos_ms = 0; cd_tmsf = 0;
        cd_ntracks = disc_tracks(cd_paths, cd_len, 99);
        return 0;
    }
    if (!cd_open || n < 2 || strcmp(w[1], "cd")) return MCIERR_INVALID_DEVICE_NAME;
    if (!strcmp(w[0], "set")) {
        if (n >= 5 && !strcmp(w[2], "time") && !strcmp(w[3], "format")) { cd_tmsf = !strcmp(w[4], "tmsf"); return 0; }
        return MCIERR_UNRECOGNIZED_COMMAND;
    }
    if (!strcmp(w[0], "status") && n >= 3 && !strcmp(w[2], "mode"))
        return mci_reply(ret, retlen, !cd_ntracks ? "not ready" : (position(), cd_playing) ? "playing" : cd_paused ? "paused" : "stopped");
    if (!strcmp(w[0], "status") && n >= 4 && !strcmp(w[2], "media") && !strcmp(w[3], "present"))
        return mci_reply(ret, retlen, cd_ntracks ? "true" : "false");
    if (!cd_ntracks) return MCIERR_DEVICE_NOT_READY; /* no disc in the drive */
    if (!strcmp(w[0], "status")) {
        int pos = position();
        if (n >= 5 && !strcmp(w[2], "number") && !strcmp(w[4], "tracks")) snprintf(out, sizeof out, "%d", cd_ntracks);
        else if (n >= 4 && !strcmp(w[2], "current") && !strcmp(w[3], "track")) snprintf(out, sizeof out, "%d", current_track(pos));
        else if (n >= 5 && !strcmp(w[2], "length") && !strcmp(w[3], "track")) {
            int t = atoi(w[4]);
            if (t < 1 || t > cd_ntracks) return MCIERR_OUTOFRANGE;
            if (cd_tmsf) msf(cd_len[t - 1], out, sizeof out); else snprintf(out, sizeof out, "%d", cd_len[t - 1]);
        } else if (n >= 3 && !strcmp(w[2], "length")) {
            if (cd_tmsf) msf(total_ms(), out, sizeof out); else snprintf(out, sizeof out, "%d", total_ms());
        } else if (n >= 3 && !strcmp(w[2], "position")) {
            if (cd_tmsf) { int t = current_track(pos); char m[16]; msf(pos - track_start(t), m, sizeof m); snprintf(out, sizeof out, "%02d:%s", t, m); }
            else snprintf(out, sizeof out, "%d", pos);
        } else return MCIERR_UNRECOGNIZED_COMMAND;
        return mci_reply(ret, retlen, out);
    }
    if (!strcmp(w[0], "play") || !strcmp(w[0], "seek")) {
        int to = -1;
        for (i = 2; i + 1 < n; i++) if (!strcmp(w[i], "from") || !strcmp(w[i], "to")) to = atoi(w[i + 1]);
        if (to >= 0) {
            if (cd_tmsf) { if (to < 1 || to > cd_ntracks) return MCIERR_OUTOFRANGE; to = track_start(to); }
            else if (to > total_ms()) return MCIERR_OUTOFRANGE;
            cd_pos_ms = to;
        } else cd_pos_ms = position();
        cd_playing = !strcmp(w[0], "play");
        cd_paused = 0;
        cd_play_start = (uint32_t)timeGetTime();
        return 0;
    }
    if (!strcmp(w[0], "pause") || !strcmp(w[0], "stop")) {
        cd_pos_ms = position();
        cd_paused = cd_playing && !strcmp(w[0], "pause");
        cd_playing = 0;
        return 0;
    }
    return MCIERR_UNRECOGNIZED_COMMAND;
}

/* ------------------------------------------------------------------ mixer */
#define MMSYSERR_BADDEVICEID 2
#define MMSYSERR_INVALHANDLE 5
#define MIXERR_INVALLINE 1024
#define MIXERR_INVALCONTROL 1025
#define MIXER_GETLINEINFOF_DESTINATION 0
#define MIXER_GETLINEINFOF_SOURCE 1
#define MIXER_GETLINEINFOF_LINEID 2
#define MIXER_GETLINEINFOF_COMPONENTTYPE 3
#define MIXER_GETLINECONTROLSF_ONEBYID 1
#define MIXER_GETLINECONTROLSF_ONEBYTYPE 2
#define CT_VOLUME 0x50030001
#define CT_MUTE 0x20010002
#define MIXERLINE_LINEF_ACTIVE 0x1
#define MIXERLINE_LINEF_SOURCE 0x80000000u

#pragma pack(push, 1)
typedef struct {
    uint32_t cbStruct, dwDestination, dwSource, dwLineID, fdwLine, dwUser, dwComponentType, cChannels,
        cConnections, cControls;
    char szShortName[16], szName[64];
    uint32_t dwType, dwDeviceID;
    uint16_t wMid, wPid;
    uint32_t vDriverVersion;
    char szPname[32];
} MIXERLINEA;
typedef struct {
    uint32_t cbStruct, dwControlID, dwControlType, fdwControl, cMultipleItems;
    char szShortName[16], szName[64];
    int32_t lMinimum, lMaximum, reserved[4];
    uint32_t metrics[6];
} MIXERCONTROLA;
typedef struct { uint32_t cbStruct, dwLineID, dwControl, cControls, cbmxctrl, pamxctrl; } MIXERLINECONTROLSA;
typedef struct { uint32_t cbStruct, dwControlID, cChannels, item, cbDetails, paDetails; } MIXERCONTROLDETAILS;
#pragma pack(pop)

static const struct { uint32_t type; const char *name; } mix_lines[] = {
    { 4, "Speakers" },          /* MIXERLINE_COMPONENTTYPE_DST_SPEAKERS, destination 0 */
    { 0x1002, "Line In" },      /* MIXERLINE_COMPONENTTYPE_SRC_LINE, source 0 */
    { 0x1003, "Microphone" },   /* MIXERLINE_COMPONENTTYPE_SRC_MICROPHONE, source 1 */
};
#define NLINES 3
/* control id = line * 2 + (0 volume, 1 mute) */
static uint32_t mix_values[NLINES * 2] = { 49152, 0, 49152, 0, 49152, 0 };
static int mix_open;

static void *ptr32(uint32_t p) { return (void *)(uintptr_t)p; }

EXPORT int mixerGetNumDevs(void) { return 1; }

EXPORT int mixerOpen(int *handle, int id, int cb, int inst, int flags)
{
    (void)cb; (void)inst; (void)flags;
    if (id != 0) return MMSYSERR_BADDEVICEID;
    mix_open++;
    *handle = 0x5100;
    return 0;
}

EXPORT int mixerClose(int h) { if (h != 0x5100 || !mix_open) return MMSYSERR_INVALHANDLE; mix_open--; return 0; }

static int valid(int h) { return (h == 0x5100 && mix_open) || h == 0; /* 0: mixer device 0 */ }

EXPORT int mixerGetLineInfoA(int h, MIXERLINEA *l, int flags)
{
    int i = -1, k;
    if (!valid(h)) return MMSYSERR_INVALHANDLE;
    switch (flags & 0xF) {
    case MIXER_GETLINEINFOF_DESTINATION: i = l->dwDestination == 0 ? 0 : -1; break;
    case MIXER_GETLINEINFOF_SOURCE: i = (l->dwDestination == 0 && l->dwSource < 2) ? (int)l->dwSource + 1 : -1; break;
    case MIXER_GETLINEINFOF_LINEID: i = l->dwLineID < NLINES ? (int)l->dwLineID : -1; break;
    case MIXER_GETLINEINFOF_COMPONENTTYPE:
        for (k = 0; k < NLINES; k++) if (mix_lines[k].type == l->dwComponentType) i = k;
        break;
    }
    if (i < 0) return MIXERR_INVALLINE;
    l->dwDestination = 0;
    l->dwSource = i ? (uint32_t)i - 1 : 0;
    l->dwLineID = (uint32_t)i;
    l->fdwLine = MIXERLINE_LINEF_ACTIVE | (i ? MIXERLINE_LINEF_SOURCE : 0);
    l->dwComponentType = mix_lines[i].type;
    l->cChannels = 1;
    l->cConnections = i ? 0 : 2;
    l->cControls = 2;
    snprintf(l->szShortName, sizeof l->szShortName, "%s", mix_lines[i].name);
    snprintf(l->szName, sizeof l->szName, "%s", mix_lines[i].name);
    return 0;
}

static void fill_control(MIXERCONTROLA *c, int line, int mute)
{
    uint32_t cb = c->cbStruct;
    memset(c, 0, sizeof *c);
    c->cbStruct = cb ? cb : sizeof *c;
    c->dwControlID = (uint32_t)(line * 2 + mute);
    c->dwControlType = mute ? CT_MUTE : (uint32_t)CT_VOLUME;
    snprintf(c->szShortName, sizeof c->szShortName, "%s", mute ? "Mute" : "Volume");
    snprintf(c->szName, sizeof c->szName, "%s %s", mix_lines[line].name, mute ? "Mute" : "Volume");
    c->lMinimum = 0;
    c->lMaximum = mute ? 1 : 65535;
}

EXPORT int mixerGetLineControlsA(int h, MIXERLINECONTROLSA *lc, int flags)
{
    MIXERCONTROLA *c = ptr32(lc->pamxctrl);
    if (!valid(h)) return MMSYSERR_INVALHANDLE;
    if (!c) return MIXERR_INVALCONTROL;
    if ((flags & 0xF) == MIXER_GETLINECONTROLSF_ONEBYTYPE) {
        if (lc->dwLineID >= NLINES) return MIXERR_INVALLINE;
        if (lc->dwControl != CT_VOLUME && lc->dwControl != CT_MUTE) return MIXERR_INVALCONTROL;
        fill_control(c, (int)lc->dwLineID, lc->dwControl == CT_MUTE);
        return 0;
    }
    if ((flags & 0xF) == MIXER_GETLINECONTROLSF_ONEBYID) {
        if (lc->dwControl >= NLINES * 2) return MIXERR_INVALCONTROL;
        fill_control(c, (int)lc->dwControl / 2, (int)lc->dwControl % 2);
        return 0;
    }
    return MIXERR_INVALCONTROL;
}

EXPORT int mixerGetControlDetailsA(int h, MIXERCONTROLDETAILS *d, int flags)
{
    uint32_t *v = ptr32(d->paDetails);
    (void)flags;
    if (!valid(h)) return MMSYSERR_INVALHANDLE;
    if (d->dwControlID >= NLINES * 2 || !v) return MIXERR_INVALCONTROL;
    *v = mix_values[d->dwControlID];
    return 0;
}

EXPORT int mixerSetControlDetails(int h, MIXERCONTROLDETAILS *d, int flags)
{
    uint32_t *v = ptr32(d->paDetails);
    (void)flags;
    if (!valid(h)) return MMSYSERR_INVALHANDLE;
    if (d->dwControlID >= NLINES * 2 || !v) return MIXERR_INVALCONTROL;
    mix_values[d->dwControlID] = d->dwControlID % 2 ? (*v != 0) : (*v > 65535 ? 65535 : *v);
    return 0;
}
