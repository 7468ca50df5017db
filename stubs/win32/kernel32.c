/*
 * Stand-in for the Windows kernel32.dll functions the programs declare (INI files, clock, sleep).
 * Built as libkernel32.so beside the exes so that Mono resolves Lib "kernel32" here on Linux.
 * INI: sections and keys are matched case-insensitively, values are trimmed and otherwise kept
 * byte for byte, a missing key gives the default, a write creates the file, section and key.
 * Backslashes in file names are read as "/" (as MONO_IOMAP=all does for the managed side).
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/time.h>
#include <time.h>
#include <unistd.h>

typedef struct { unsigned short y, mon, dow, d, h, min, s, ms; } SYSTEMTIME;

static char *path_of(const char *f)
{
    char *p = strdup(f ? f : "");
    for (char *c = p; *c; c++) if (*c == '\\') *c = '/';
    return p;
}

static char *load(const char *file, size_t *len)
{
    char *p = path_of(file);
    FILE *fp = fopen(p, "rb");
    free(p);
    if (!fp) { *len = 0; return NULL; }
    fseek(fp, 0, SEEK_END);
    long n = ftell(fp);
    fseek(fp, 0, SEEK_SET);
    char *b = malloc(n + 1);
    *len = fread(b, 1, n, fp);
    b[*len] = 0;
    fclose(fp);
    return b;
}

/* trims [*s, *e) of blanks */
static void trim(const char **s, const char **e)
{
    while (*s < *e && isspace((unsigned char)**s)) (*s)++;
    while (*e > *s && isspace((unsigned char)(*e)[-1])) (*e)--;
}

static int same(const char *s, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - s) == n && strncasecmp(s, name, n) == 0;
}

/* Walks the lines of an INI text. For each line: kind 1 = [section], 2 = key=value, 0 = other. */
typedef struct { const char *p, *line, *next, *ns, *ne, *vs, *ve; int kind; } walker;

static int step(walker *w)
{
    if (!w->p || !*w->p) return 0;
    w->line = w->p;
    const char *eol = strchr(w->p, '\n');
    w->next = eol ? eol + 1 : w->p + strlen(w->p);
    const char *s = w->p, *e = eol ? eol : w->next;
    trim(&s, &e);
    w->kind = 0;
    if (s < e && *s == '[') {
        const char *c = memchr(s, ']', e - s);
        if (c) { w->ns = s + 1; w->ne = c; trim(&w->ns, &w->ne); w->kind = 1; }
    } else if (s < e && *s != ';') {
        const char *q = memchr(s, '=', e - s);
        if (q) {
            w->ns = s; w->ne = q; w->vs = q + 1; w->ve = e;
            trim(&w->ns, &w->ne); trim(&w->vs, &w->ve);
            w->kind = 2;
        }
    }
    w->p = w->next;
    return 1;
}

/* Appends name + NUL to a double-NUL list of at most size bytes; returns the new length. */
static unsigned list_add(char *buf, unsigned size, unsigned len, const char *s, const char *e)
{
    if (size < 2) return len;
    size_t n = e - s;
    if (len + n + 2 > size) n = (len + 2 < size) ? size - len - 2 : 0;
    memcpy(buf + len, s, n);
    len += n;
    buf[len++] = 0;
    buf[len] = 0;
    return len;
}

unsigned GetPrivateProfileString(const char *sec, const char *key, const char *def,
                                 char *buf, unsigned size, const char *file)
{
    size_t len;
    char *text = load(file, &len);
    walker w = { text };
    int in = 0;
    unsigned out = 0;
    const char *vs = NULL, *ve = NULL;
    if (size == 0) { free(text); return 0; }
    buf[0] = 0;
    if (size > 1) buf[1] = 0;
    while (step(&w)) {
        if (w.kind == 1) {
            in = sec && same(w.ns, w.ne, sec);
            if (!sec) out = list_add(buf, size, out, w.ns, w.ne);
        } else if (w.kind == 2 && in) {
            if (!key) out = list_add(buf, size, out, w.ns, w.ne);
            else if (same(w.ns, w.ne, key)) { vs = w.vs; ve = w.ve; break; }
        }
    }
    if (!sec || !key) { free(text); return out; }
    if (!vs) {
        const char *d = def ? def : "";
        vs = d; ve = d + strlen(d);
        while (ve > vs && isspace((unsigned char)ve[-1])) ve--;
    }
    size_t n = ve - vs;
    if (n > size - 1) n = size - 1;
    memcpy(buf, vs, n);
    buf[n] = 0;
    free(text);
    return (unsigned)n;
}

unsigned GetPrivateProfileInt(const char *sec, const char *key, int def, const char *file)
{
    char v[64];
    if (GetPrivateProfileString(sec, key, "", v, sizeof v, file) == 0) return (unsigned)def;
    return (unsigned)strtol(v, NULL, 10);
}

int WritePrivateProfileString(const char *sec, const char *key, const char *val, const char *file)
{
    size_t len;
    char *text = load(file, &len);
    char *path = path_of(file);
    const char *all = text ? text : "", *end = all + strlen(all);
    const char *head = NULL, *last = NULL, *next = end, *cut = NULL, *resume = NULL;
    walker w = { all };
    FILE *fp;
    if (!sec) { free(text); free(path); return 0; }
    while (step(&w)) {                  /* find the section, the end of its content and the key */
        if (w.kind == 1) {
            if (head) { next = w.line; break; }
            if (same(w.ns, w.ne, sec)) head = last = w.next;
        } else if (head) {
            if (key && w.kind == 2 && same(w.ns, w.ne, key)) { cut = w.line; resume = w.next; break; }
            const char *s = w.line, *e = w.next;
            trim(&s, &e);
            if (s < e) last = w.next;
        }
    }
    fp = fopen(path, "wb");
    free(path);
    if (!fp) { free(text); return 0; }
    if (head && !key) {                 /* delete the whole section */
        const char *h = head;
        while (h > all && *--h != '[') ;
        while (h > all && h[-1] != '\n') h--;
        fwrite(all, 1, h - all, fp);
        fputs(next, fp);
    } else if (cut) {                   /* replace or delete the key */
        fwrite(all, 1, cut - all, fp);
        if (val) fprintf(fp, "%s=%s\r\n", key, val);
        fputs(resume, fp);
    } else if (head && val) {           /* new key at the end of its section */
        fwrite(all, 1, last - all, fp);
        if (last[-1] != '\n') fputs("\r\n", fp);
        fprintf(fp, "%s=%s\r\n", key, val);
        fputs(last, fp);
    } else {
        fputs(all, fp);
        if (key && val) {               /* new section at the end of the file */
            if (end > all && end[-1] != '\n') fputs("\r\n", fp);
            fprintf(fp, "[%s]\r\n%s=%s\r\n", sec, key, val);
        }
    }
    fclose(fp);
    free(text);
    return 1;
}

void GetSystemTime(SYSTEMTIME *t)
{
    struct timeval tv;
    gettimeofday(&tv, NULL);
    struct tm g;
    gmtime_r(&tv.tv_sec, &g);
    t->y = g.tm_year + 1900; t->mon = g.tm_mon + 1; t->dow = g.tm_wday; t->d = g.tm_mday;
    t->h = g.tm_hour; t->min = g.tm_min; t->s = g.tm_sec; t->ms = tv.tv_usec / 1000;
}

void Sleep(unsigned ms)
{
    usleep(ms * 1000u);
}
