/* Stand-in for shell32.dll under Mono on Linux: the entry points that 003_Lab100GUI calls.
 * ShellExecuteA opens a file or folder with this desktop's opener (xdg-open) when the file
 * exists; SHBrowseForFolderA shows no picker and answers as a cancelled dialog; SHGetFileInfo
 * has no shell icons to give, so a file that exists gets a blank one; SHChangeNotify has no shell
 * to tell. */
#include "common.h"
#include <spawn.h>
#include <sys/wait.h>

extern char **environ;
#define SE_ERR_FNF 2
#define SE_ERR_NOASSOC 31

EXPORT int ShellExecuteA(int hwnd, const char *op, const char *file, const char *params, const char *dir, int show)
{
    char p[4096];
    char *argv[3];
    pid_t pid;
    struct stat st;
    (void)hwnd; (void)op; (void)params; (void)dir; (void)show;
    host_path(file, p, sizeof p);
    if (!file || stat(p, &st) != 0) return SE_ERR_FNF;
    argv[0] = "xdg-open";
    argv[1] = p;
    argv[2] = NULL;
    if (posix_spawnp(&pid, "xdg-open", NULL, NULL, argv, environ) != 0) return SE_ERR_NOASSOC;
    return 42; /* > 32: started */
}

EXPORT int SHBrowseForFolderA(void *browseinfo) { (void)browseinfo; return 0; }

EXPORT int SHGetPathFromIDListA(int pidl, char *path)
{
    (void)pidl;
    if (path) path[0] = 0;
    return 0;
}

#define SHGFI_ICON 0x100

/* Under Mono an HICON is a GDI+ bitmap (Icon.FromHandle reads it as one): the blank icon is a
 * 16x16 ARGB bitmap of the libgdiplus that the program has loaded. */
EXPORT intptr_t SHGetFileInfo(const char *path, int attrs, void *info, int size, int flags)
{
    char p[4096];
    struct stat st;
    void *gdip, *bmp = NULL;
    int (*create)(int, int, int, int, void *, void **);
    (void)attrs;
    if (info && size > 0) memset(info, 0, (size_t)size);
    host_path(path, p, sizeof p);
    if (!path || stat(p, &st) != 0) return 0;
    if ((flags & SHGFI_ICON) && info && size >= (int)sizeof bmp && (gdip = dlopen("libgdiplus.so.0", RTLD_LAZY))) {
        create = (int (*)(int, int, int, int, void *, void **))dlsym(gdip, "GdipCreateBitmapFromScan0");
        if (create && create(16, 16, 0, 0x26200A, NULL, &bmp) == 0) memcpy(info, &bmp, sizeof bmp);
    }
    return 1;
}

EXPORT void SHChangeNotify(int event, int flags, void *item1, void *item2) { (void)event; (void)flags; (void)item1; (void)item2; }
