/* Stand-in for the Windows KERNEL32.DLL on Mono: the two INI calls that Ini.vb declares,
 * GetPrivateProfileStringA and WritePrivateProfileStringA, working on real INI files.
 * Section and key names are compared without case; a backslash in a path is a folder separator. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *path_of(const char *name) {
    char *p = strdup(name), *c;
    for (c = p; *c; c++) if (*c == '\\') *c = '/';
    return p;
}

static char *load(const char *file) {
    char *path = path_of(file), *text;
    FILE *f = fopen(path, "rb");
    long n;
    free(path);
    if (!f) return NULL;
    fseek(f, 0, SEEK_END); n = ftell(f); rewind(f);
    text = malloc(n + 1);
    n = fread(text, 1, n, f); text[n] = 0;
    fclose(f);
    return text;
}

/* Copies s..e trimmed of blanks into out. */
static void trim(const char *s, const char *e, char *out, size_t size) {
    size_t n;
    while (s < e && isspace((unsigned char)*s)) s++;
    while (e > s && isspace((unsigned char)e[-1])) e--;
    n = (size_t)(e - s) < size - 1 ? (size_t)(e - s) : size - 1;
    memcpy(out, s, n); out[n] = 0;
}

/* Finds key in section. Returns where the section's lines end in *sec (NULL with no section),
 * the key line's bounds in line and end, and the value's bounds in val and vend. */
static int find(const char *text, const char *section, const char *key, const char **sec,
                const char **line, const char **end, const char **val, const char **vend) {
    const char *p = text;
    int in = 0;
    char name[256];
    *sec = NULL;
    while (p && *p) {
        const char *e = strchr(p, '\n'), *q;
        if (!e) e = p + strlen(p);
        trim(p, e, name, sizeof name);
        if (name[0] == '[') {
            q = strchr(name, ']');
            if (q) name[q - name] = 0;
            trim(name + 1, name + strlen(name), name, sizeof name);
            if (in) *sec = p;
            in = strcasecmp(name, section) == 0;
            if (in) *sec = *e ? e + 1 : e;
        } else if (in && (q = memchr(p, '=', e - p)) != NULL) {
            trim(p, q, name, sizeof name);
            if (strcasecmp(name, key) == 0) {
                *line = p; *end = *e ? e + 1 : e; *val = q + 1; *vend = e;
                return 1;
            }
        }
        p = *e ? e + 1 : NULL;
    }
    if (in) *sec = text + strlen(text);
    return 0;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buf, unsigned size, const char *file) {
    char *text = load(file);
    const char *sec, *line, *end, *val, *vend;
    size_t n;
    if (size == 0) { free(text); return 0; }
    if (text && find(text, section, key, &sec, &line, &end, &val, &vend)) {
        trim(val, vend, buf, size);
    } else {
        n = def ? strlen(def) : 0;
        if (n > size - 1) n = size - 1;
        memcpy(buf, def ? def : "", n); buf[n] = 0;
    }
    free(text);
    return (int)strlen(buf);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file) {
    char *text = load(file), *path = path_of(file);
    const char *sec, *line, *end, *val, *vend;
    FILE *f = fopen(path, "wb");
    free(path);
    if (!f) { free(text); return 0; }
    if (!text) text = strdup("");
    if (find(text, section, key, &sec, &line, &end, &val, &vend)) {
        fwrite(text, 1, line - text, f);
        fprintf(f, "%s=%s\n", key, value);
        fputs(end, f);
    } else if (sec) {
        fwrite(text, 1, sec - text, f);
        if (sec > text && sec[-1] != '\n') fputc('\n', f);
        fprintf(f, "%s=%s\n", key, value);
        fputs(sec, f);
    } else {
        fputs(text, f);
        if (*text && text[strlen(text) - 1] != '\n') fputc('\n', f);
        fprintf(f, "[%s]\n%s=%s\n", section, key, value);
    }
    fclose(f);
    free(text);
    return 1;
}
