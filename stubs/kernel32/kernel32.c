/* Stand-in for the two calls of Windows' kernel32 that modINI declares, built as libkernel32.so.
   GetPrivateProfileStringW and WritePrivateProfileStringW read and write the INI file for real,
   as Windows does: section and key names without regard to case, the default when the file,
   section or key is missing, the result cut to nSize, file, section and key made on write, a NULL
   key removing the section and a NULL value the key, and '\' taken as a path separator.
   Mono hands every string over as UTF-8; the count returned is in characters. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *unix_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

/* Reads the file into *text and its lines, without line ends, into *lines; -1 when missing. */
static int load(const char *file, char **text, char ***lines)
{
    char *path = unix_path(file);
    FILE *f = fopen(path, "rb");
    long size;
    int n = 0;
    char *c;
    free(path);
    *text = NULL;
    *lines = NULL;
    if (!f) return -1;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    rewind(f);
    *text = malloc(size + 1);
    size = fread(*text, 1, size, f);
    fclose(f);
    (*text)[size] = 0;
    *lines = malloc((size + 1) * sizeof(char *));
    for (c = *text; *c; ) {
        char *end = strchr(c, '\n');
        (*lines)[n++] = c;
        if (!end) break;
        *end = 0;
        if (end > c && end[-1] == '\r') end[-1] = 0;
        c = end + 1;
    }
    return n;
}

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) end--;
    *end = 0;
    return s;
}

/* Whether line is the header of section name; *is_header tells whether it is a header at all. */
static int is_section(const char *line, const char *name, int *is_header)
{
    char buf[1024], *s, *close;
    snprintf(buf, sizeof buf, "%s", line);
    s = trim(buf);
    close = strchr(s, ']');
    *is_header = s[0] == '[' && close;
    if (!*is_header) return 0;
    *close = 0;
    return strcasecmp(trim(s + 1), name) == 0;
}

/* The value of line when it sets key, else NULL; the value points into line. */
static char *value_of(char *line, const char *key)
{
    char buf[1024], *eq = strchr(line, '=');
    if (!eq || eq - line >= (long)sizeof buf) return NULL;
    memcpy(buf, line, eq - line);
    buf[eq - line] = 0;
    return strcasecmp(trim(buf), key) == 0 ? eq + 1 : NULL;
}

int GetPrivateProfileStringW(const char *app, const char *key, const char *def, char *ret, int size, const char *file)
{
    char *text, **lines, *found = NULL;
    const char *value;
    int n = load(file, &text, &lines), i, in = 0, match, header, bytes = 0, chars = 0;
    for (i = 0; i < n && !found; i++) {
        match = is_section(lines[i], app, &header);
        if (header) in = match;
        else if (in) found = value_of(lines[i], key);
    }
    value = found ? trim(found) : (def ? def : "");
    /* At most size - 1 characters, and no more bytes than the caller's buffer holds. */
    while (size > 0 && value[bytes] && chars < size - 1) {
        int len = 1;
        while ((value[bytes + len] & 0xC0) == 0x80) len++;
        if (bytes + len > size - 1) break;
        memcpy(ret + bytes, value + bytes, len);
        bytes += len;
        chars++;
    }
    if (size > 0) ret[bytes] = 0;
    free(text);
    free(lines);
    return chars;
}

int WritePrivateProfileStringW(const char *app, const char *key, const char *val, const char *file)
{
    char *text, **lines, *path, *tmp;
    int n = load(file, &text, &lines), i, header, start = -1, end = n, key_line = -1, last = -1;
    FILE *out;
    if (!app) return 0;
    for (i = 0; i < n; i++) {
        if (is_section(lines[i], app, &header) && start < 0) start = last = i;
        else if (header && start >= 0 && end == n) end = i;
        else if (start >= 0 && end == n && lines[i][strspn(lines[i], " \t")]) {
            last = i;
            if (key && key_line < 0 && value_of(lines[i], key)) key_line = i;
        }
    }
    path = unix_path(file);
    tmp = malloc(strlen(path) + 5);
    sprintf(tmp, "%s.tmp", path);
    out = fopen(tmp, "wb");
    if (!out) {
        free(path); free(tmp); free(text); free(lines);
        return 0;
    }
    for (i = 0; i < n; i++) {
        if (!key && start >= 0 && i >= start && i < end) continue;
        if (i == key_line) {
            if (val) fprintf(out, "%s=%s\r\n", key, val);
            continue;
        }
        fprintf(out, "%s\r\n", lines[i]);
        if (i == last && key_line < 0 && key && val) fprintf(out, "%s=%s\r\n", key, val);
    }
    if (start < 0 && key && val) fprintf(out, "[%s]\r\n%s=%s\r\n", app, key, val);
    fclose(out);
    i = rename(tmp, path) == 0;
    free(path); free(tmp); free(text); free(lines);
    return i;
}
