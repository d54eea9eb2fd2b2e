/* kernel32 stand-in: the Windows DLL functions the program calls, for Mono on X11.
   Here: GetPrivateProfileStringA/WritePrivateProfileStringA (ANSI strings come as char*),
   reading and writing INI files as Windows does. Mono's own config maps "kernel32.dll" to its
   process (__Internal), so libuser32.so and libshell32.so, when loaded, make these global. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

typedef struct { char **line; int n; int crlf; } Ini;

static void ini_read(const char *file, Ini *ini)
{
    FILE *f = fopen(file, "rb");
    char buf[8192];
    ini->line = NULL; ini->n = 0; ini->crlf = 1;     /* a new file gets Windows line ends */
    if (!f) return;
    ini->crlf = 0;
    while (fgets(buf, sizeof buf, f)) {
        size_t l = strlen(buf);
        if (l && buf[l - 1] == '\n') buf[--l] = 0;
        if (l && buf[l - 1] == '\r') { buf[--l] = 0; ini->crlf = 1; }
        ini->line = realloc(ini->line, (ini->n + 1) * sizeof(char *));
        ini->line[ini->n++] = strdup(buf);
    }
    if (ini->n == 0) ini->crlf = 1;
    fclose(f);
}

static void ini_free(Ini *ini)
{
    for (int i = 0; i < ini->n; i++) free(ini->line[i]);
    free(ini->line);
}

/* Trimmed copy of s[0..len) into out. */
static void trim(const char *s, size_t len, char *out, size_t outsz)
{
    while (len && isspace((unsigned char)*s)) { s++; len--; }
    while (len && isspace((unsigned char)s[len - 1])) len--;
    if (len >= outsz) len = outsz - 1;
    memcpy(out, s, len); out[len] = 0;
}

/* If the line is a section header, puts its name in name and returns 1. */
static int is_section(const char *l, char *name, size_t sz)
{
    while (isspace((unsigned char)*l)) l++;
    if (*l != '[') return 0;
    const char *e = strchr(l, ']');
    if (!e) e = l + strlen(l);
    trim(l + 1, e - l - 1, name, sz);
    return 1;
}

/* If the line is a key line, puts its key in key and returns a pointer to the text after '='. */
static const char *is_key(const char *l, char *key, size_t sz)
{
    const char *t = l;
    while (isspace((unsigned char)*t)) t++;
    if (!*t || *t == ';' || *t == '[') return NULL;
    const char *eq = strchr(l, '=');
    if (!eq) eq = l + strlen(l);
    trim(l, eq - l, key, sz);
    return *eq ? eq + 1 : eq;
}

/* Line index of the first section named app, or -1. */
static int find_section(Ini *ini, const char *app)
{
    char name[1024];
    for (int i = 0; i < ini->n; i++)
        if (is_section(ini->line[i], name, sizeof name) && !strcasecmp(name, app)) return i;
    return -1;
}

/* Line index of key in the section starting at line s, or -1; *end gets the line after its last key. */
static int find_key(Ini *ini, int s, const char *key, int *end)
{
    char k[1024], name[1024];
    int found = -1;
    *end = s + 1;
    for (int i = s + 1; i < ini->n && !is_section(ini->line[i], name, sizeof name); i++)
        if (is_key(ini->line[i], k, sizeof k)) {
            *end = i + 1;
            if (found < 0 && key && !strcasecmp(k, key)) found = i;
        }
    return found;
}

/* Copies a list of NUL-terminated names, ending with an extra NUL, as Windows does. */
static unsigned list_add(char *buf, unsigned size, unsigned *pos, const char *s, int *full)
{
    size_t l = strlen(s);
    if (*full) return *pos;
    if (*pos + l + 2 > size) {                      /* truncated: Windows returns size - 2 */
        size_t room = size - *pos >= 2 ? size - *pos - 2 : 0;
        memcpy(buf + *pos, s, room);
        buf[size - 2] = 0; buf[size - 1] = 0;
        *full = 1; *pos = size - 2;
        return *pos;
    }
    memcpy(buf + *pos, s, l + 1);
    *pos += l + 1;
    buf[*pos] = 0;
    return *pos;
}

unsigned GetPrivateProfileStringA(const char *app, const char *key, const char *def,
                                  char *buf, unsigned size, const char *file)
{
    Ini ini;
    char name[1024], value[8192];
    unsigned pos = 0;
    int full = 0;
    if (!buf || size == 0) return 0;
    buf[0] = 0;
    if (size == 1) return 0;
    ini_read(file, &ini);
    if (!app) {                                     /* all section names */
        for (int i = 0; i < ini.n; i++)
            if (is_section(ini.line[i], name, sizeof name)) list_add(buf, size, &pos, name, &full);
        ini_free(&ini);
        return pos;
    }
    int s = find_section(&ini, app), end;
    if (!key) {                                     /* all key names of the section */
        if (s >= 0)
            for (int i = s + 1; i < ini.n && !is_section(ini.line[i], name, sizeof name); i++)
                if (is_key(ini.line[i], name, sizeof name)) list_add(buf, size, &pos, name, &full);
        ini_free(&ini);
        return pos;
    }
    int k = s >= 0 ? find_key(&ini, s, key, &end) : -1;
    if (k >= 0) {
        const char *v = is_key(ini.line[k], name, sizeof name);
        trim(v, strlen(v), value, sizeof value);
        size_t l = strlen(value);
        if (l >= 2 && (value[0] == '"' || value[0] == '\'') && value[l - 1] == value[0]) {
            memmove(value, value + 1, l - 2); value[l - 2] = 0;
        }
    } else {                                        /* the default, without trailing blanks */
        snprintf(value, sizeof value, "%s", def ? def : "");
        size_t l = strlen(value);
        while (l && isspace((unsigned char)value[l - 1])) value[--l] = 0;
    }
    ini_free(&ini);
    size_t l = strlen(value);
    if (l > size - 1) l = size - 1;
    memcpy(buf, value, l); buf[l] = 0;
    return l;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *str, const char *file)
{
    Ini ini;
    char *add[2] = { NULL, NULL };
    int at = 0, drop_from = 0, drop_to = 0, end;
    if (!app || !file) return 0;
    ini_read(file, &ini);
    int s = find_section(&ini, app);
    if (!key) {                                     /* delete the whole section */
        if (s >= 0) { find_key(&ini, s, NULL, &end); drop_from = s; drop_to = end; }
    } else {
        int k = s >= 0 ? find_key(&ini, s, key, &end) : -1;
        if (k >= 0) {                               /* replace or delete the key */
            drop_from = k; drop_to = k + 1; at = k;
            if (str) {
                char kname[1024];
                is_key(ini.line[k], kname, sizeof kname);
                add[0] = malloc(strlen(kname) + strlen(str) + 2);
                sprintf(add[0], "%s=%s", kname, str);
            }
        } else if (str && s >= 0) {                 /* new key at the end of the section */
            at = end;
            add[0] = malloc(strlen(key) + strlen(str) + 2);
            sprintf(add[0], "%s=%s", key, str);
        } else if (str) {                           /* new section at the end of the file */
            at = ini.n;
            add[0] = malloc(strlen(app) + 3);
            sprintf(add[0], "[%s]", app);
            add[1] = malloc(strlen(key) + strlen(str) + 2);
            sprintf(add[1], "%s=%s", key, str);
        }
    }
    if (!add[0] && drop_to == drop_from) { ini_free(&ini); return 1; }   /* nothing to change */
    FILE *f = fopen(file, "wb");
    if (!f) { ini_free(&ini); free(add[0]); free(add[1]); return 0; }
    const char *eol = ini.crlf ? "\r\n" : "\n";
    for (int i = 0; i <= ini.n; i++) {
        if (i == at)
            for (int j = 0; j < 2; j++) if (add[j]) fprintf(f, "%s%s", add[j], eol);
        if (i < ini.n && (i < drop_from || i >= drop_to)) fprintf(f, "%s%s", ini.line[i], eol);
    }
    int ok = fclose(f) == 0;
    ini_free(&ini); free(add[0]); free(add[1]);
    return ok;
}
