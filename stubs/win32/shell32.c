/* shell32 stand-in: the Windows DLL functions the program calls, for Mono on X11.
   Here: SHGetKnownFolderPath for the Videos folder (XDG_VIDEOS_DIR, else $HOME/Videos). */
#include <stdlib.h>
#include <string.h>
#include <errno.h>
#include <sys/stat.h>

typedef struct { unsigned d1; unsigned short d2, d3; unsigned char d4[8]; } GUID;

static const GUID FOLDERID_Videos =
    { 0x18989B1D, 0x99B5, 0x455B, { 0x84, 0x1C, 0xAB, 0x7C, 0x74, 0xE4, 0xDD, 0xFC } };

#define S_OK 0
#define E_FAIL ((int)0x80004005)
#define E_INVALIDARG ((int)0x80070057)
#define HRESULT_FILE_NOT_FOUND ((int)0x80070002)
#define KF_FLAG_CREATE 0x4000

/* mkdir -p */
static int make_dirs(char *p)
{
    for (char *s = p + 1; *s; s++)
        if (*s == '/') { *s = 0; mkdir(p, 0755); *s = '/'; }
    return mkdir(p, 0755) == 0 || errno == EEXIST;
}

/* UTF-8 to a malloc'd UTF-16 string. */
static unsigned short *utf16(const char *s)
{
    unsigned short *w = malloc((strlen(s) + 1) * 2 * sizeof *w), *o = w;
    const unsigned char *u = (const unsigned char *)s;
    while (*u) {
        unsigned c = *u++;
        int more = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (more) c &= 0x3F >> more;
        while (more-- && (*u & 0xC0) == 0x80) c = c << 6 | (*u++ & 0x3F);
        if (c >= 0x10000) { c -= 0x10000; *o++ = 0xD800 | c >> 10; *o++ = 0xDC00 | (c & 0x3FF); }
        else *o++ = c;
    }
    *o = 0;
    return w;
}

int SHGetKnownFolderPath(const GUID *id, unsigned flags, void *token, unsigned short **path)
{
    char dir[4096];
    const char *v = getenv("XDG_VIDEOS_DIR"), *home = getenv("HOME");
    struct stat st;
    (void)token;
    if (!path) return E_INVALIDARG;
    *path = NULL;
    if (!id || memcmp(id, &FOLDERID_Videos, sizeof *id)) return E_INVALIDARG;
    if (v && *v) strncpy(dir, v, sizeof dir - 1);
    else if (home && *home) { strncpy(dir, home, sizeof dir - 12); strcat(dir, "/Videos"); }
    else return E_FAIL;
    dir[sizeof dir - 1] = 0;
    for (size_t l = strlen(dir); l > 1 && dir[l - 1] == '/'; ) dir[--l] = 0;
    if (stat(dir, &st) != 0) {
        if (!(flags & KF_FLAG_CREATE)) return HRESULT_FILE_NOT_FOUND;
        if (!make_dirs(dir)) return E_FAIL;
    }
    *path = utf16(dir);
    return S_OK;
}
