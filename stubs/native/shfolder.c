/* Stand-in for shfolder.dll under Mono on Linux: SHGetFolderPathA, as 002_Config and
 * 003_Lab100GUI call it for the common documents folder (CSIDL_COMMON_DOCUMENTS), where the
 * programs keep their settings file, logs and recovery log. On this machine that folder is
 * $LAB100_COMMON_DOCS, or /tmp/Lab100CommonDocs when the variable is unset; it is created when
 * missing, as the Windows folder always exists. */
#include "common.h"

#define CSIDL_PERSONAL 0x05
#define CSIDL_LOCAL_APPDATA 0x1C
#define CSIDL_COMMON_DOCUMENTS 0x2E
#define E_INVALIDARG ((int)0x80070057)

static void mkdirs(const char *path)
{
    char p[4096], *s;
    snprintf(p, sizeof p, "%s", path);
    for (s = p + 1; *s; s++) if (*s == '/') { *s = 0; mkdir(p, 0777); *s = '/'; }
    mkdir(p, 0777);
}

EXPORT int SHGetFolderPathA(int hwnd, int csidl, int token, int flags, char *path)
{
    char dir[4096];
    const char *env, *home = getenv("HOME");
    (void)hwnd; (void)token; (void)flags;
    switch (csidl & 0xFF) {
    case CSIDL_COMMON_DOCUMENTS:
        env = getenv("LAB100_COMMON_DOCS");
        snprintf(dir, sizeof dir, "%s", env && *env ? env : "/tmp/Lab100CommonDocs");
        break;
    case CSIDL_PERSONAL: snprintf(dir, sizeof dir, "%s", home ? home : "/tmp"); break;
    case CSIDL_LOCAL_APPDATA: snprintf(dir, sizeof dir, "%s/.local/share", home ? home : "/tmp"); break;
    default: if (path) path[0] = 0; return E_INVALIDARG;
    }
    mkdirs(dir);
    copy_out(path, 260, dir); /* MAX_PATH buffer */
    return 0;                 /* S_OK */
}
