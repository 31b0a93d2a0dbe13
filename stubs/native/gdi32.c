/* Stand-in for gdi32.dll under Mono on Linux: CreateRoundRectRgn, which the programs pass to
 * user32 SetWindowRgn for rounded forms (Mono maps gdi32 to libgdiplus, which lacks it). The region
 * is kept as a handle; the user32 stand-in leaves the window rectangular. DeleteObject frees a
 * bitmap handle that Bitmap.GetHbitmap gave, which under Mono is a GDI+ bitmap of libgdiplus. */
#include "common.h"

typedef struct { int x1, y1, x2, y2, w, h; } RoundRect;
static RoundRect regions[256];
static int nregions;

EXPORT int CreateRoundRectRgn(int x1, int y1, int x2, int y2, int w, int h)
{
    RoundRect r = { x1, y1, x2, y2, w, h };
    int i = nregions++ % 256;
    regions[i] = r;
    return 0x4000 + i; /* nonzero region handle */
}

EXPORT int DeleteObject(void *obj) { return gdip_dispose(obj); }
