/* Stand-in for Windows' kernel32 ini functions (GetPrivateProfileIntW, GetPrivateProfileStringW,
 * WritePrivateProfileStringW), which Util declares. Mono hands Util's String arguments over as
 * UTF-8 (VB declares them VBByRefStr) and its StringBuilders as UTF-16; the file is kept in UTF-8.
 * Build: gcc -shared -fPIC -o stubs/libkernel32.so stubs/kernel32.c */
#define _GNU_SOURCE
#include <ctype.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *to_utf8(const uint16_t *w)
{
    size_t n = 0;
    while (w && w[n]) n++;
    char *s = malloc(n * 3 + 1), *p = s;
    for (size_t i = 0; i < n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n && w[i + 1] >= 0xDC00 && w[i + 1] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (c < 0x80) *p++ = c;
        else if (c < 0x800) { *p++ = 0xC0 | c >> 6; *p++ = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { *p++ = 0xE0 | c >> 12; *p++ = 0x80 | (c >> 6 & 0x3F); *p++ = 0x80 | (c & 0x3F); }
        else { *p++ = 0xF0 | c >> 18; *p++ = 0x80 | (c >> 12 & 0x3F); *p++ = 0x80 | (c >> 6 & 0x3F); *p++ = 0x80 | (c & 0x3F); }
    }
    *p = 0;
    return s;
}

/* Copies UTF-8 text into out as UTF-16, at most max units, and returns the count. */
static size_t to_utf16(const unsigned char *s, uint16_t *out, size_t max)
{
    size_t n = 0;
    while (*s) {
        uint32_t c = *s++;
        int more = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (more) c &= 0x3F >> more;
        while (more-- && (*s & 0xC0) == 0x80) c = c << 6 | (*s++ & 0x3F);
        if (c >= 0x10000) {
            if (n + 2 > max) break;
            out[n++] = 0xD800 + ((c - 0x10000) >> 10);
            out[n++] = 0xDC00 + ((c - 0x10000) & 0x3FF);
        } else {
            if (n + 1 > max) break;
            out[n++] = c;
        }
    }
    return n;
}

static char *read_file(const char *path)
{
    FILE *f = fopen(path, "rb");
    if (!f) return NULL;
    char *text = NULL;
    size_t len = 0;
    FILE *mem = open_memstream(&text, &len);
    char chunk[4096];
    size_t got;
    while ((got = fread(chunk, 1, sizeof chunk, f)) > 0) fwrite(chunk, 1, got, mem);
    fclose(mem);
    fclose(f);
    return text;
}

static char *trim(char *s)
{
    while (isspace((unsigned char)*s)) s++;
    char *end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = 0;
    return s;
}

/* Splits a copy of line into a section name (returns 1) or key and value (returns 2); else 0. */
static int parse_line(const char *line, size_t len, char *copy, char **name, char **value)
{
    memcpy(copy, line, len);
    copy[len] = 0;
    char *t = trim(copy), *mark;
    if (*t == '[' && (mark = strchr(t, ']'))) {
        *mark = 0;
        *name = trim(t + 1);
        return 1;
    }
    if (*t == ';' || !(mark = strchr(t, '='))) return 0;
    *mark = 0;
    *name = trim(t);
    *value = trim(mark + 1);
    return 2;
}

/* The trimmed value of key in section app, or NULL; the caller frees it. */
static char *lookup(const char *a, const char *k, const uint16_t *file)
{
    char *path = to_utf8(file), *found = NULL;
    char *text = read_file(path);
    int in_section = 0;
    for (char *line = text; line && *line && !found;) {
        size_t len = strcspn(line, "\n");
        char *copy = malloc(len + 1), *name, *value;
        int kind = parse_line(line, len, copy, &name, &value);
        if (kind == 1) in_section = strcasecmp(name, a) == 0;
        else if (kind == 2 && in_section && strcasecmp(name, k) == 0) found = strdup(value);
        free(copy);
        line += len + (line[len] == '\n');
    }
    free(text);
    free(path);
    return found;
}

unsigned int GetPrivateProfileIntW(const char *app, const char *key, unsigned int def, const uint16_t *file)
{
    char *value = lookup(app, key, file);
    if (!value) return def;
    unsigned int n = (unsigned int)strtol(value, NULL, 10);
    free(value);
    return n;
}

unsigned int GetPrivateProfileStringW(const char *app, const char *key, const char *def,
                                      uint16_t *ret, unsigned int size, const uint16_t *file)
{
    if (size == 0) return 0;
    char *value = lookup(app, key, file);
    size_t n = to_utf16((unsigned char *)(value ? value : def ? def : ""), ret, size - 1);
    free(value);
    ret[n] = 0;
    return n;
}

int WritePrivateProfileStringW(const char *a, const char *k, const char *v, const uint16_t *file)
{
    char *path = to_utf8(file);
    char *text = read_file(path), *out = NULL;
    size_t out_len = 0;
    FILE *mem = open_memstream(&out, &out_len);
    int in_section = 0, has_section = 0, done = 0;
    for (char *line = text; line && *line;) {
        size_t len = strcspn(line, "\n");
        char *copy = malloc(len + 1), *name, *value;
        int kind = parse_line(line, len, copy, &name, &value);
        if (kind == 1) {
            if (in_section && !done) done = fprintf(mem, "%s=%s\n", k, v);
            in_section = strcasecmp(name, a) == 0;
            has_section |= in_section;
        }
        if (kind == 2 && in_section && !done && strcasecmp(name, k) == 0) done = fprintf(mem, "%s=%s\n", k, v);
        else fprintf(mem, "%.*s\n", (int)len, line);
        free(copy);
        line += len + (line[len] == '\n');
    }
    if (!has_section) fprintf(mem, "[%s]\n", a);
    if (!done) fprintf(mem, "%s=%s\n", k, v);
    fclose(mem);
    FILE *f = fopen(path, "wb");
    int ok = f && fwrite(out, 1, out_len, f) == out_len;
    if (f) ok = fclose(f) == 0 && ok;
    free(out);
    free(text);
    free(path);
    return ok;
}
