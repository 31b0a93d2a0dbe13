/* Stand-in for user32.dll (Windows window manager) under Mono on Linux: the entry points that
 * 002_Config and 003_Lab100GUI declare and call. The programs' windows are Mono WinForms windows,
 * so each call on one of them is handed to Mono's own System.Windows.Forms through the runtime
 * that loaded this library (XplatUI.PostMessage puts a posted message in the form's queue, so it
 * reaches the form's WndProc). Windows of other programs are not reachable: calls on them fail as
 * for a window that does not exist. LoadStringA reads the string tables that kernel32's
 * LoadLibraryA loaded. */
#include "common.h"

const char *lab100_module_string(int module, unsigned id); /* libkernel32.so */

static void *swf_class(const char *name)
{
    MonoApi *m = mono_api();
    void *img = m ? m->image_loaded("System.Windows.Forms") : NULL;
    return img ? m->class_from_name(img, "System.Windows.Forms", name) : NULL;
}

static MonoObj *call_static(const char *cls, const char *method, int nargs, void **args)
{
    MonoApi *m = mono_api();
    void *k = swf_class(cls);
    void *meth = k ? m->method_from_name(k, method, nargs) : NULL;
    MonoObj *exc = NULL, *r;
    if (!meth) return NULL;
    r = m->invoke(meth, NULL, args, &exc);
    return exc ? NULL : r;
}

/* The WinForms control whose window handle this is, or NULL. */
static MonoObj *control_of(int hwnd)
{
    intptr_t h = (intptr_t)(unsigned)hwnd;
    void *args[1] = { &h };
    return hwnd ? call_static("Control", "FromHandle", 1, args) : NULL;
}

static int call_method(MonoObj *obj, const char *method, int nargs, void **args, MonoObj **ret)
{
    MonoApi *m = mono_api();
    void *k = m->object_class(obj), *meth = NULL;
    MonoObj *exc = NULL, *r;
    while (k && !meth) {
        meth = m->method_from_name(k, method, nargs);
        if (!meth) {
            void *(*parent)(void *) = dlsym(RTLD_DEFAULT, "mono_class_get_parent");
            k = parent ? parent(k) : NULL;
        }
    }
    if (!meth) return 0;
    meth = m->virtual_method(obj, meth);
    r = m->invoke(meth, obj, args, &exc);
    if (ret) *ret = r;
    return exc == NULL;
}

static int set_bool(MonoObj *obj, const char *setter, int value)
{
    uint8_t b = value ? 1 : 0;
    void *args[1] = { &b };
    return call_method(obj, setter, 1, args, NULL);
}

static int get_bool(MonoObj *obj, const char *getter)
{
    MonoObj *r = NULL;
    if (!call_method(obj, getter, 0, NULL, &r) || !r) return 0;
    return *(uint8_t *)mono_api()->unbox(r);
}

EXPORT int PostMessageA(int hwnd, int msg, int wparam, int lparam)
{
    intptr_t h = (intptr_t)(unsigned)hwnd, wp = wparam, lp = lparam;
    int32_t m = msg;
    void *args[4] = { &h, &m, &wp, &lp };
    MonoObj *r = mono_api() ? call_static("XplatUI", "PostMessage", 4, args) : NULL;
    if (!r || !*(uint8_t *)mono_api()->unbox(r)) { set_last_error(1400); return 0; } /* invalid window */
    set_last_error(0);
    return 1;
}

EXPORT int SetWindowTextA(int hwnd, const char *text)
{
    MonoObj *c = mono_api() ? control_of(hwnd) : NULL;
    void *args[1];
    if (!c) { set_last_error(1400); return 0; }
    args[0] = mono_api()->string_new(mono_api()->domain_get(), text ? text : "");
    return call_method(c, "set_Text", 1, args, NULL);
}

/* nCmdShow 0 hides, any other shows; returns whether the window was visible before. */
EXPORT int ShowWindow(int hwnd, int ncmd)
{
    MonoObj *c = mono_api() ? control_of(hwnd) : NULL;
    int was;
    if (!c) return 0;
    was = get_bool(c, "get_Visible");
    set_bool(c, "set_Visible", ncmd != 0);
    return was;
}

EXPORT int SetForegroundWindow(int hwnd)
{
    MonoObj *c = mono_api() ? control_of(hwnd) : NULL;
    if (!c) return 0;
    return call_method(c, "Activate", 0, NULL, NULL) || call_method(c, "Focus", 0, NULL, NULL);
}

/* The active window of this program (the driver's, else WinForms' active form), or 0. */
EXPORT int GetForegroundWindow(void)
{
    MonoObj *r = mono_api() ? call_static("XplatUI", "GetActive", 0, NULL) : NULL, *form, *h = NULL;
    if (r && *(intptr_t *)mono_api()->unbox(r)) return (int)*(intptr_t *)mono_api()->unbox(r);
    form = mono_api() ? call_static("Form", "get_ActiveForm", 0, NULL) : NULL;
    if (form && call_method(form, "get_Handle", 0, NULL, &h) && h) return (int)*(intptr_t *)mono_api()->unbox(h);
    return 0;
}

#define SWP_NOZORDER 0x4
#define SWP_SHOWWINDOW 0x40
#define SWP_HIDEWINDOW 0x80
/* The callers change only the z-order (HWND_TOPMOST -1 / HWND_NOTOPMOST -2) and visibility;
 * position and size stay with the form's own properties. */
EXPORT int SetWindowPos(int hwnd, int after, int x, int y, int cx, int cy, int flags)
{
    MonoObj *c = mono_api() ? control_of(hwnd) : NULL;
    (void)x; (void)y; (void)cx; (void)cy;
    if (!c) { set_last_error(1400); return 0; }
    if (!(flags & SWP_NOZORDER) && (after == -1 || after == -2)) set_bool(c, "set_TopMost", after == -1);
    if (flags & SWP_SHOWWINDOW) set_bool(c, "set_Visible", 1);
    if (flags & SWP_HIDEWINDOW) set_bool(c, "set_Visible", 0);
    return 1;
}

/* Rounded window corners: the region is accepted and the window keeps its rectangle. */
EXPORT int SetWindowRgn(int hwnd, int hrgn, int redraw)
{
    (void)hrgn; (void)redraw;
    return (mono_api() && control_of(hwnd)) ? 1 : 0;
}

/* No program calls SetProp, so no window carries a property. */
EXPORT int GetPropA(int hwnd, const char *name) { (void)hwnd; (void)name; return 0; }
EXPORT int RemovePropA(int hwnd, const char *name) { (void)hwnd; (void)name; return 0; }

/* Window longs kept per window and index; returns the previous value. The WinForms window procedure
 * itself is not replaced. */
static struct { int hwnd, index, value; } longs[64];
EXPORT int SetWindowLongA(int hwnd, int index, int value)
{
    int i, free_slot = -1, old;
    for (i = 0; i < 64; i++) {
        if (longs[i].hwnd == hwnd && longs[i].index == index) {
            old = longs[i].value;
            longs[i].value = value;
            return old;
        }
        if (!longs[i].hwnd && free_slot < 0) free_slot = i;
    }
    if (free_slot >= 0) { longs[free_slot].hwnd = hwnd; longs[free_slot].index = index; longs[free_slot].value = value; }
    return 0;
}

/* Device arrival notifications: the registration succeeds; this machine reports no device changes. */
static int notify_handles;
EXPORT intptr_t RegisterDeviceNotification(intptr_t recipient, void *filter, int flags)
{
    (void)recipient; (void)filter; (void)flags;
    return ++notify_handles;
}
EXPORT int UnregisterDeviceNotification(intptr_t handle) { return handle > 0 && handle <= notify_handles; }

/* An icon handle here is a GDI+ bitmap (see gdip_dispose). */
EXPORT int DestroyIcon(void *icon) { return gdip_dispose(icon); }

/* Strings of a language table that kernel32 LoadLibraryA loaded; 0 when the id has none. */
EXPORT int LoadStringA(int module, unsigned id, char *buf, int nmax)
{
    const char *t = lab100_module_string(module, id);
    if (!t) { if (buf && nmax > 0) buf[0] = 0; set_last_error(1814); return 0; } /* resource name not found */
    return copy_out(buf, nmax, t);
}
