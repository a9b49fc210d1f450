/* Stand-in for kernel32.dll, which Mono on Linux does not have (see README.md).
 * It holds the three entries the program declares: GetPrivateProfileString and
 * WritePrivateProfileString (INI settings, DataModule) and GetShortPathName (mod動作補助).
 * Strings arrive as UTF-8; a backslash in a file name is taken as a path separator. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* Mono copies each VB "ByVal As String" argument back after the call, reading as many bytes
 * as the string had characters: keep that prefix valid UTF-8 by blanking a cut multi-byte tail. */
static void keep_prefix_valid(char *s)
{
    size_t len, chars = 0, i, cut;
    if (s == NULL) return;
    len = strlen(s);
    for (i = 0; i < len; i++) {
        unsigned char c = (unsigned char)s[i];
        if ((c & 0xC0) != 0x80) chars += (c >= 0xF0) ? 2 : 1;
    }
    if (chars >= len || ((unsigned char)s[chars] & 0xC0) != 0x80) return;
    cut = chars;
    while (cut > 0 && ((unsigned char)s[cut] & 0xC0) == 0x80) cut--;
    memset(s + cut, ' ', chars - cut);
}

static char *unix_path(const char *name)
{
    char *p = strdup(name), *q;
    for (q = p; *q; q++) if (*q == '\\') *q = '/';
    return p;
}

static char *read_all(const char *file)
{
    char *path = unix_path(file), *buf;
    FILE *f = fopen(path, "rb");
    long n;
    free(path);
    if (f == NULL) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    buf = malloc(n + 1);
    n = (long)fread(buf, 1, n, f);
    buf[n] = '\0';
    fclose(f);
    return buf;
}

/* Trims blanks and CR around [*b, *e). */
static void trim(const char **b, const char **e)
{
    while (*b < *e && (**b == ' ' || **b == '\t')) (*b)++;
    while (*e > *b && ((*e)[-1] == ' ' || (*e)[-1] == '\t' || (*e)[-1] == '\r')) (*e)--;
}

static int same(const char *b, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - b) == n && strncasecmp(b, name, n) == 0;
}

/* Walks the lines of buf. Returns 1 when [app] key is found, with the value in *vb..*ve and the
 * line in *lb..*le. *sect_end is set to the end of section app (or NULL when it is absent). */
static int find_key(const char *buf, const char *app, const char *key, const char **vb, const char **ve,
                    const char **lb, const char **le, const char **sect_end)
{
    const char *line = buf, *next, *b, *e, *eq;
    int in = 0;
    *sect_end = NULL;
    while (*line) {
        next = strchr(line, '\n');
        next = next ? next + 1 : line + strlen(line);
        b = line; e = next;
        if (e > b && e[-1] == '\n') e--;
        trim(&b, &e);
        if (b < e && *b == '[') {
            const char *c = memchr(b, ']', e - b);
            if (in) return 0;
            if (c != NULL) { b++; e = c; trim(&b, &e); in = same(b, e, app); }
            if (in) *sect_end = next;
        } else if (in) {
            *sect_end = next;
            eq = memchr(b, '=', e - b);
            if (eq != NULL) {
                const char *kb = b, *ke = eq;
                trim(&kb, &ke);
                if (same(kb, ke, key)) {
                    *vb = eq + 1; *ve = e; trim(vb, ve);
                    *lb = line; *le = next;
                    return 1;
                }
            }
        }
        line = next;
    }
    return 0;
}

int GetPrivateProfileString(char *app, char *key, char *def, char *ret, int size, char *file)
{
    char *buf = read_all(file);
    const char *vb, *ve, *lb, *le, *se;
    size_t n;
    if (buf == NULL || !find_key(buf, app, key, &vb, &ve, &lb, &le, &se)) {
        vb = def ? def : ""; ve = vb + strlen(vb);
    }
    n = (size_t)(ve - vb);
    if (size <= 0) n = 0;
    else if (n > (size_t)size - 1) {
        n = (size_t)size - 1;
        while (n > 0 && ((unsigned char)vb[n] & 0xC0) == 0x80) n--;
    }
    if (size > 0) { memmove(ret, vb, n); ret[n] = '\0'; }
    free(buf);
    keep_prefix_valid(app); keep_prefix_valid(key); keep_prefix_valid(def); keep_prefix_valid(file);
    return (int)n;
}

int WritePrivateProfileString(char *app, char *key, char *val, char *file)
{
    char *buf = read_all(file), *path = unix_path(file);
    const char *vb, *ve, *lb, *le, *se, *cut_b, *cut_e;
    char *entry;
    FILE *f;
    int ok = 0;
    if (buf == NULL) buf = strdup("");
    entry = malloc(strlen(app) + strlen(key) + strlen(val) + 16);
    if (find_key(buf, app, key, &vb, &ve, &lb, &le, &se)) {
        cut_b = lb; cut_e = le;                        /* replace the key's line */
        sprintf(entry, "%s=%s\r\n", key, val);
    } else if (se != NULL) {
        cut_b = cut_e = se;                            /* add at the end of the section */
        sprintf(entry, "%s%s=%s\r\n", (se > buf && se[-1] != '\n') ? "\r\n" : "", key, val);
    } else {
        cut_b = cut_e = buf + strlen(buf);             /* a new section at the end */
        sprintf(entry, "%s[%s]\r\n%s=%s\r\n", (cut_b > buf && cut_b[-1] != '\n') ? "\r\n" : "", app, key, val);
    }
    f = fopen(path, "wb");
    if (f != NULL) {
        fwrite(buf, 1, cut_b - buf, f);
        fputs(entry, f);
        fputs(cut_e, f);
        ok = fclose(f) == 0;
    }
    free(entry); free(buf); free(path);
    keep_prefix_valid(app); keep_prefix_valid(key); keep_prefix_valid(val); keep_prefix_valid(file);
    return ok;
}

/* Linux has no short names: the path itself is handed back. */
int GetShortPathName(const char *longpath, char *shortpath, int size)
{
    int n = (int)strlen(longpath);
    if (n + 1 > size) return n + 1;
    memcpy(shortpath, longpath, n + 1);
    return n;
}
