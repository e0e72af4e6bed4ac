/* kernel32.c - a stand-in on this machine for the two Windows INI-file API
 * functions that src/basLIBRARY.vb declares from "kernel32":
 * GetPrivateProfileStringW and WritePrivateProfileStringW.
 * The build compiles it to libkernel32.so beside the program, where Mono looks
 * for it. Mono hands each VB String over as an 8-bit (UTF-8), NUL-ended char*,
 * not UTF-16, and copies the returned buffer back into the VB string.
 * The file is plain INI text: "[SECTION]" lines with "KEY=VALUE" lines below
 * them; all other lines are kept as they are. Section and key names match
 * without regard to case. A '\' in the file name is taken as '/'.
 */
#define _GNU_SOURCE
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct { char **line; int n, cap; } Lines;

static void insert(Lines *L, int at, const char *text)
{
    if (L->n == L->cap) {
        L->cap = L->cap ? 2 * L->cap : 16;
        L->line = realloc(L->line, L->cap * sizeof *L->line);
    }
    memmove(L->line + at + 1, L->line + at, (L->n - at) * sizeof *L->line);
    L->line[at] = strdup(text);
    L->n++;
}

/* removes the lines from..to-1 */
static void remove_lines(Lines *L, int from, int to)
{
    for (int i = from; i < to; i++) free(L->line[i]);
    memmove(L->line + from, L->line + to, (L->n - to) * sizeof *L->line);
    L->n -= to - from;
}

static void release(Lines *L)
{
    remove_lines(L, 0, L->n);
    free(L->line);
}

static char *unix_path(const char *file)
{
    char *path = strdup(file);
    for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
    return path;
}

/* the file's lines without their line ends; a missing file has none */
static Lines load(const char *path)
{
    Lines L = {0};
    char *buf = NULL;
    size_t cap = 0;
    ssize_t len;
    FILE *f = fopen(path, "r");
    if (!f) return L;
    while ((len = getline(&buf, &cap, f)) >= 0) {
        while (len > 0 && (buf[len - 1] == '\n' || buf[len - 1] == '\r')) buf[--len] = 0;
        insert(&L, L.n, buf);
    }
    free(buf);
    fclose(f);
    return L;
}

static int save(Lines *L, const char *path)
{
    FILE *f = fopen(path, "w");
    if (!f) return 0;
    for (int i = 0; i < L->n; i++) fprintf(f, "%s\n", L->line[i]);
    return fclose(f) == 0;
}

static const char *skip_blanks(const char *s)
{
    while (*s == ' ' || *s == '\t') s++;
    return s;
}

/* is the line "[name]"? (any section header when name is NULL) */
static int is_header(const char *line, const char *name)
{
    const char *s = skip_blanks(line), *e = strchr(s, ']');
    if (*s != '[' || !e) return 0;
    return !name || ((size_t)(e - s - 1) == strlen(name) && strncasecmp(s + 1, name, e - s - 1) == 0);
}

/* the value on a "key=value" line, or NULL when the line is not that key's */
static const char *key_value(const char *line, const char *key)
{
    const char *s = skip_blanks(line);
    size_t n = strlen(key);
    if (strncasecmp(s, key, n) != 0) return NULL;
    s = skip_blanks(s + n);
    return *s == '=' ? skip_blanks(s + 1) : NULL;
}

/* finds [section]: *start is its header line, *end the next header (or the end) */
static int find_section(Lines *L, const char *section, int *start, int *end)
{
    for (int i = 0; i < L->n; i++)
        if (is_header(L->line[i], section)) {
            *start = i;
            for (*end = i + 1; *end < L->n && !is_header(L->line[*end], NULL); (*end)++) ;
            return 1;
        }
    return 0;
}

static int find_key(Lines *L, int start, int end, const char *key)
{
    for (int i = start + 1; i < end; i++)
        if (key_value(L->line[i], key)) return i;
    return -1;
}

/* Copies the value of key in section (or def when there is none) into buffer,
 * at most size-1 bytes and a NUL, and returns the number of characters copied.
 * A NULL section or key (Windows lists names then) just gives the default. */
int GetPrivateProfileStringW(const char *section, const char *key, const char *def,
                             char *buffer, int size, const char *file)
{
    char *path = unix_path(file);
    Lines L = load(path);
    const char *value = def ? def : "";
    int start, end, k, chars = 0;
    size_t len;

    if (size <= 0) return 0;
    if (section && key && find_section(&L, section, &start, &end)
        && (k = find_key(&L, start, end, key)) >= 0)
        value = key_value(L.line[k], key);
    len = strlen(value);
    while (len > 0 && (value[len - 1] == ' ' || value[len - 1] == '\t')) len--;
    if (len > (size_t)size - 1) {
        len = size - 1;
        while (len > 0 && (value[len] & 0xC0) == 0x80) len--;   /* don't split a UTF-8 character */
    }
    memcpy(buffer, value, len);
    buffer[len] = 0;
    /* counted in characters, as Mono decodes the buffer back into the VB string */
    for (size_t i = 0; i < len; i++) if ((buffer[i] & 0xC0) != 0x80) chars++;
    release(&L);
    free(path);
    return chars;
}

/* Sets key=value in section, adding the section (and the file) when absent.
 * A NULL value deletes the key, a NULL key the whole section.
 * Returns nonzero on success. */
int WritePrivateProfileStringW(const char *section, const char *key, const char *value,
                               const char *file)
{
    char *path, *text;
    Lines L;
    int start, end, k, ok = 1;

    if (!section || !file) return 0;
    path = unix_path(file);
    L = load(path);
    if (!find_section(&L, section, &start, &end)) {
        if (key && value) {             /* a new section at the end, after a blank line */
            if (L.n > 0 && *skip_blanks(L.line[L.n - 1])) insert(&L, L.n, "");
            if (asprintf(&text, "[%s]", section) < 0) return 0;
            insert(&L, L.n, text);
            free(text);
            start = L.n - 1;
            end = L.n;
        } else
            start = -1;                 /* nothing there to delete */
    }
    if (start >= 0) {
        if (!key)
            remove_lines(&L, start, end);
        else if (!value) {
            if ((k = find_key(&L, start, end, key)) >= 0) remove_lines(&L, k, k + 1);
        } else {
            if (asprintf(&text, "%s=%s", key, value) < 0) return 0;
            if ((k = find_key(&L, start, end, key)) >= 0) {
                free(L.line[k]);
                L.line[k] = strdup(text);
            } else {                    /* after the section's last non-blank line */
                while (end > start + 1 && !*skip_blanks(L.line[end - 1])) end--;
                insert(&L, end, text);
            }
            free(text);
        }
        ok = save(&L, path);
    }
    release(&L);
    free(path);
    return ok;
}
