/* Stand-in for lameencshim.dll (the LAME MP3 encoder behind the lame_enc.dll interface, used by
 * 003_Lab100GUI's clsLameEncoder and clsLameEncoderVersion) under Mono on Linux: hands the
 * encoding to Debian's LAME library (libmp3lame, package libmp3lame-dev to build). */
#include "common.h"
#include <lame/lame.h>

#define BE_CONFIG_MP3 0
#define BE_CONFIG_LAME 256
#define BE_ERR_SUCCESSFUL 0
#define BE_ERR_INVALID_FORMAT 1
#define BE_ERR_INVALID_FORMAT_PARAMETERS 2
#define BE_ERR_NO_MORE_HANDLES 3
#define BE_ERR_INVALID_HANDLE 4
#define BE_MP3_MODE_STEREO 0
#define BE_MP3_MODE_JSTEREO 1
#define BE_MP3_MODE_DUALCHANNEL 2
#define BE_MP3_MODE_MONO 3

#pragma pack(push, 1)
typedef struct {
    uint32_t dwConfig;
    union {
        struct { uint32_t dwSampleRate; uint8_t byMode; uint16_t wBitrate; int32_t bPrivate, bCRC, bCopyright, bOriginal; } mp3;
        struct {
            uint32_t dwStructVersion, dwStructSize, dwSampleRate, dwReSampleRate;
            int32_t nMode;
            uint32_t dwBitrate, dwMaxBitrate;
            int32_t nPreset;
            uint32_t dwMpegVersion, dwPsyModel, dwEmphasis;
            int32_t bPrivate, bCRC, bCopyright, bOriginal, bWriteVBRHeader, bEnableVBR, nVBRQuality;
            uint32_t dwVbrAbr_bps;
            int32_t nVbrMethod, bNoRes, bStrictIso;
            uint16_t nQuality;
        } lhv1;
    } format;
} BE_CONFIG;

typedef struct {
    uint8_t byDLLMajorVersion, byDLLMinorVersion, byMajorVersion, byMinorVersion, byDay, byMonth;
    uint16_t wYear;
    char zHomepage[130];
    uint8_t byAlphaLevel, byBetaLevel, byMMXEnabled;
    uint8_t btReserved[125];
} BE_VERSION;
#pragma pack(pop)

#define MAX_STREAMS 16
static lame_t streams[MAX_STREAMS];
static int channels[MAX_STREAMS];

EXPORT int beInitStream(BE_CONFIG *cfg, int *samples, int *bufsize, int *handle)
{
    int i, rate, mode, bitrate, quality = -1, vbr = 0, vbrq = 0;
    lame_t gf;
    if (!cfg) return BE_ERR_INVALID_FORMAT_PARAMETERS;
    if (cfg->dwConfig == BE_CONFIG_LAME) {
        rate = (int)cfg->format.lhv1.dwSampleRate;
        mode = cfg->format.lhv1.nMode;
        bitrate = (int)cfg->format.lhv1.dwBitrate;
        quality = cfg->format.lhv1.nQuality & 0xFF;
        vbr = cfg->format.lhv1.bEnableVBR;
        vbrq = cfg->format.lhv1.nVBRQuality;
    } else if (cfg->dwConfig == BE_CONFIG_MP3) {
        rate = (int)cfg->format.mp3.dwSampleRate;
        mode = cfg->format.mp3.byMode;
        bitrate = cfg->format.mp3.wBitrate;
    } else return BE_ERR_INVALID_FORMAT;
    for (i = 0; i < MAX_STREAMS && streams[i]; i++) {}
    if (i == MAX_STREAMS) return BE_ERR_NO_MORE_HANDLES;
    if (!(gf = lame_init())) return BE_ERR_NO_MORE_HANDLES;
    channels[i] = mode == BE_MP3_MODE_MONO ? 1 : 2;
    lame_set_in_samplerate(gf, rate);
    lame_set_num_channels(gf, channels[i]);
    lame_set_mode(gf, mode == BE_MP3_MODE_MONO ? MONO : mode == BE_MP3_MODE_JSTEREO ? JOINT_STEREO :
                      mode == BE_MP3_MODE_DUALCHANNEL ? DUAL_CHANNEL : STEREO);
    if (bitrate > 0) lame_set_brate(gf, bitrate);
    if (quality >= 0 && quality <= 9) lame_set_quality(gf, quality);
    if (vbr) { lame_set_VBR(gf, vbr_default); lame_set_VBR_q(gf, vbrq); }
    if (lame_init_params(gf) < 0) { lame_close(gf); return BE_ERR_INVALID_FORMAT_PARAMETERS; }
    streams[i] = gf;
    *samples = 1152 * channels[i];             /* 16-bit samples per chunk, all channels */
    *bufsize = 1152 * 5 / 4 + 7200;            /* the worst case LAME documents for 1152 samples */
    *handle = i + 1;
    return BE_ERR_SUCCESSFUL;
}

static lame_t stream(int h) { return (h >= 1 && h <= MAX_STREAMS) ? streams[h - 1] : NULL; }

EXPORT int beEncodeChunk(int h, int nsamples, short *pcm, unsigned char *out, int *outlen)
{
    lame_t gf = stream(h);
    int r;
    if (!gf) return BE_ERR_INVALID_HANDLE;
    if (channels[h - 1] == 2) r = lame_encode_buffer_interleaved(gf, pcm, nsamples / 2, out, 0);
    else r = lame_encode_buffer(gf, pcm, pcm, nsamples, out, 0);
    if (r < 0) { *outlen = 0; return BE_ERR_INVALID_FORMAT_PARAMETERS; }
    *outlen = r;
    return BE_ERR_SUCCESSFUL;
}

EXPORT int beDeinitStream(int h, unsigned char *out, int *outlen)
{
    lame_t gf = stream(h);
    int r;
    if (!gf) return BE_ERR_INVALID_HANDLE;
    r = lame_encode_flush(gf, out, 7200);
    *outlen = r < 0 ? 0 : r;
    return BE_ERR_SUCCESSFUL;
}

EXPORT int beCloseStream(int h)
{
    lame_t gf = stream(h);
    if (!gf) return BE_ERR_INVALID_HANDLE;
    lame_close(gf);
    streams[h - 1] = NULL;
    return BE_ERR_SUCCESSFUL;
}

/* This shim's version 1.0 and the LAME library's own version. Only the six leading byte fields are
 * written. */
EXPORT void beVersion(BE_VERSION *v)
{
    static const char *months = "JanFebMarAprMayJunJulAugSepOctNovDec";
    const char *d = __DATE__; /* "Mmm dd yyyy": the shim's build date */
    lame_version_t lv;
    char mon[4] = { d[0], d[1], d[2], 0 };
    get_lame_version_numerical(&lv);
    v->byDLLMajorVersion = 1;
    v->byDLLMinorVersion = 0;
    v->byMajorVersion = (uint8_t)lv.major;
    v->byMinorVersion = (uint8_t)lv.minor;
    v->byDay = (uint8_t)atoi(d + 4);
    v->byMonth = (uint8_t)((strstr(months, mon) - months) / 3 + 1);
}
