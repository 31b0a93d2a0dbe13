/* Stand-in for shlwapi.dll under Mono on Linux: the Path* functions of 003_Lab100GUI's clsPath,
 * working on path strings as Windows does ('\' separators; '/' is taken as well, since paths on
 * this machine use it, and kept in the result). */
#include "common.h"

static int is_sep(char c) { return c == '\\' || c == '/'; }
static char sep_of(const char *p) { return strchr(p, '\\') ? '\\' : (strchr(p, '/') ? '/' : '\\'); }
static void addc(char *s, char c) { size_t l = strlen(s); s[l] = c; s[l + 1] = 0; }

EXPORT int PathCanonicalizeA(char *dst, const char *src)
{
    char parts[128][260], out[4096] = "", root[8] = "";
    int n = 0, i, lead = 0;
    char sep;
    const char *p;
    if (!dst || !src) return 0;
    sep = sep_of(src);
    p = src;
    if (isalpha((unsigned char)p[0]) && p[1] == ':') { snprintf(root, sizeof root, "%.2s", p); p += 2; }
    while (is_sep(*p)) { lead++; p++; }
    while (*p) {
        size_t len = strcspn(p, "\\/");
        if (len == 1 && p[0] == '.') {}
        else if (len == 2 && p[0] == '.' && p[1] == '.') { if (n) n--; }
        else if (len && n < 128) { snprintf(parts[n++], 260, "%.*s", (int)len, p); }
        p += len;
        while (is_sep(*p)) p++;
    }
    strcat(out, root);
    for (i = 0; i < lead && i < 2; i++) addc(out, sep);
    for (i = 0; i < n; i++) {
        if (i) addc(out, sep);
        strncat(out, parts[i], sizeof out - strlen(out) - 1);
    }
    if (!out[0]) { out[0] = sep; out[1] = 0; }
    if (strlen(out) >= 260) return 0;
    strcpy(dst, out);
    return 1;
}

EXPORT int PathCompactPathExA(char *out, const char *src, int max, int flags)
{
    size_t len, flen;
    const char *file = src;
    int i;
    (void)flags;
    if (!out || !src || max <= 0) return 0;
    len = strlen(src);
    if ((int)len < max) { strcpy(out, src); return 1; }
    for (i = (int)len - 1; i >= 0; i--) if (is_sep(src[i])) { file = src + i; break; }
    flen = strlen(file);
    if ((int)flen + 3 > max - 1) {               /* even the file name does not fit */
        int keep = max - 1 - 3;
        if (keep < 0) keep = 0;
        snprintf(out, (size_t)max, "%.*s...", keep, file[0] && is_sep(file[0]) ? file + 1 : file);
    } else snprintf(out, (size_t)max, "%.*s...%s", (int)(max - 1 - 3 - (int)flen), src, file);
    return 1;
}

EXPORT int PathIsURLA(const char *p)
{
    int n = 0;
    if (!p) return 0;
    while (isalnum((unsigned char)p[n]) || p[n] == '+' || p[n] == '-' || p[n] == '.') n++;
    return n > 1 && p[n] == ':';
}

EXPORT int PathIsUNCA(const char *p) { return p && p[0] == '\\' && p[1] == '\\' && p[2] != '?'; }

EXPORT int PathIsUNCServerA(const char *p) { return PathIsUNCA(p) && !strchr(p + 2, '\\'); }

EXPORT int PathIsUNCServerShareA(const char *p)
{
    const char *s;
    if (!PathIsUNCA(p) || !(s = strchr(p + 2, '\\')) || s == p + 2) return 0;
    return s[1] && !strchr(s + 1, '\\');
}

#define FILE_ATTRIBUTE_DIRECTORY 0x10
static int split(const char *p, char parts[][260], int max)
{
    int n = 0;
    while (*p && n < max) {
        size_t len;
        while (is_sep(*p)) p++;
        len = strcspn(p, "\\/");
        if (len) snprintf(parts[n++], 260, "%.*s", (int)len, p);
        p += len;
    }
    return n;
}

EXPORT int PathRelativePathToA(char *out, const char *from, int attrFrom, const char *to, int attrTo)
{
    char a[64][260], b[64][260], res[4096] = "";
    int na, nb, common = 0, i;
    char sep;
    (void)attrTo;
    if (!out || !from || !to) return 0;
    sep = sep_of(from);
    na = split(from, a, 64);
    nb = split(to, b, 64);
    if (!(attrFrom & FILE_ATTRIBUTE_DIRECTORY) && na) na--;     /* a file: its folder */
    while (common < na && common < nb && strcasecmp(a[common], b[common]) == 0) common++;
    if (common == 0 && !(from[0] == '/' && to[0] == '/')) return 0; /* no common root (drive, share) */
    if (common == na) snprintf(res, sizeof res, ".");
    for (i = common; i < na; i++) { if (i > common) addc(res, sep); strcat(res, ".."); }
    for (i = common; i < nb; i++) { addc(res, sep); strncat(res, b[i], sizeof res - strlen(res) - 1); }
    if (strlen(res) >= 260) return 0;
    strcpy(out, res);
    return 1;
}
