/* Stand-in for the Windows kernel32.dll on Linux/Mono: the functions MoTe calls.
 * Private profile (INI) files with Windows semantics, Sleep and the two clock reads.
 * Mapped by the dllmap in MoTe.exe.config (src/App.config). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <time.h>
#include <unistd.h>
#include <sys/time.h>

typedef struct { short wYear, wMonth, wDayOfWeek, wDay, wHour, wMinute, wSecond, wMilliseconds; } SYSTEMTIME;

/* A profile file as lines; Windows accepts backslash paths, so they are turned into slashes. */
static char **read_lines(const char *file, int *count)
{
    char path[4096], line[8192];
    char **lines = NULL;
    int n = 0;
    snprintf(path, sizeof path, "%s", file);
    for (char *p = path; *p; p++) if (*p == '\\') *p = '/';
    FILE *f = fopen(path, "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            line[strcspn(line, "\r\n")] = 0;
            lines = realloc(lines, sizeof(char *) * (n + 1));
            lines[n++] = strdup(line);
        }
        fclose(f);
    }
    *count = n;
    return lines;
}

static int write_lines(const char *file, char **lines, int n)
{
    char path[4096];
    snprintf(path, sizeof path, "%s", file);
    for (char *p = path; *p; p++) if (*p == '\\') *p = '/';
    FILE *f = fopen(path, "w");
    if (!f) return 0;
    for (int i = 0; i < n; i++) if (lines[i]) fprintf(f, "%s\r\n", lines[i]);
    fclose(f);
    return 1;
}

static void free_lines(char **lines, int n)
{
    for (int i = 0; i < n; i++) free(lines[i]);
    free(lines);
}

static char *trim(char *s)
{
    while (isspace((unsigned char)*s)) s++;
    char *e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Returns 1 when line i is the header of section app. */
static int is_section(const char *line, const char *app)
{
    char buf[8192];
    snprintf(buf, sizeof buf, "%s", line);
    char *s = trim(buf);
    if (*s != '[') return 0;
    char *e = strchr(s, ']');
    if (!e) return 0;
    *e = 0;
    return strcasecmp(trim(s + 1), app) == 0;
}

/* Splits a key=value line; returns the key (trimmed) and puts the value into *val. */
static int key_of(const char *line, const char *key, char *val, size_t vsize)
{
    char buf[8192];
    snprintf(buf, sizeof buf, "%s", line);
    char *eq = strchr(buf, '=');
    if (!eq || buf[0] == ';') return 0;
    *eq = 0;
    if (strcasecmp(trim(buf), key) != 0) return 0;
    if (val) {
        char *v = trim(eq + 1);
        size_t l = strlen(v);
        if (l >= 2 && ((v[0] == '"' && v[l - 1] == '"') || (v[0] == '\'' && v[l - 1] == '\''))) {
            v[l - 1] = 0;
            v++;
        }
        snprintf(val, vsize, "%s", v);
    }
    return 1;
}

/* Finds key in section app; returns 1 and the value when present. */
static int lookup(const char *app, const char *key, const char *file, char *val, size_t vsize)
{
    int n, found = 0, in = 0;
    char **lines = read_lines(file, &n);
    for (int i = 0; i < n && !found; i++) {
        if (trim(lines[i])[0] == '[') in = is_section(lines[i], app);
        else if (in && key_of(lines[i], key, val, vsize)) found = 1;
    }
    free_lines(lines, n);
    return found;
}

unsigned int GetPrivateProfileString(const char *app, const char *key, const char *def,
                                     char *ret, unsigned int size, const char *file)
{
    char val[8192];
    if (!ret || size == 0) return 0;
    if (!app || !key || !lookup(app, key, file, val, sizeof val))
        snprintf(val, sizeof val, "%s", def ? def : "");
    snprintf(ret, size, "%s", val);
    return (unsigned int)strlen(ret);
}

unsigned int GetPrivateProfileInt(const char *app, const char *key, int def, const char *file)
{
    char val[8192];
    if (!app || !key || !lookup(app, key, file, val, sizeof val)) return (unsigned int)def;
    return (unsigned int)strtol(val, NULL, 10);
}

/* key NULL removes the section, value NULL removes the key; else the key is set or created. */
int WritePrivateProfileString(const char *app, const char *key, const char *value, const char *file)
{
    int n, in = 0, sec = -1, last = -1, done = 0;
    if (!app) return 0;
    char **lines = read_lines(file, &n);
    for (int i = 0; i < n && !done; i++) {
        if (trim(lines[i])[0] == '[') {
            in = is_section(lines[i], app);
            if (in) sec = last = i;
        } else if (in) {
            if (key && key_of(lines[i], key, NULL, 0)) {
                free(lines[i]);
                if (value) {
                    size_t l = strlen(key) + strlen(value) + 2;
                    lines[i] = malloc(l);
                    snprintf(lines[i], l, "%s=%s", key, value);
                } else lines[i] = NULL;
                done = 1;
            } else if (trim(lines[i])[0]) last = i;
        }
    }
    if (sec >= 0 && !key) {
        /* drop the section header and its lines */
        for (int i = sec; i < n; i++) {
            if (i > sec && lines[i] && trim(lines[i])[0] == '[') break;
            free(lines[i]);
            lines[i] = NULL;
        }
        done = 1;
    }
    if (!done && key && value) {
        size_t l = strlen(key) + strlen(value) + 2;
        char *kv = malloc(l);
        snprintf(kv, l, "%s=%s", key, value);
        lines = realloc(lines, sizeof(char *) * (n + 2));
        if (sec < 0) {
            size_t h = strlen(app) + 3;
            lines[n] = malloc(h);
            snprintf(lines[n], h, "[%s]", app);
            lines[n + 1] = kv;
            n += 2;
        } else {
            memmove(&lines[last + 2], &lines[last + 1], sizeof(char *) * (n - last - 1));
            lines[last + 1] = kv;
            n += 1;
        }
    }
    int ok = write_lines(file, lines, n);
    free_lines(lines, n);
    return ok;
}

void Sleep(unsigned int ms)
{
    usleep((useconds_t)ms * 1000);
}

/* The clock now, broken down by conv (localtime_r or gmtime_r). */
static void fill(SYSTEMTIME *st, struct tm *(*conv)(const time_t *, struct tm *))
{
    struct timeval tv;
    struct tm t;
    gettimeofday(&tv, NULL);
    conv(&tv.tv_sec, &t);
    st->wYear = (short)(t.tm_year + 1900);
    st->wMonth = (short)(t.tm_mon + 1);
    st->wDayOfWeek = (short)t.tm_wday;
    st->wDay = (short)t.tm_mday;
    st->wHour = (short)t.tm_hour;
    st->wMinute = (short)t.tm_min;
    st->wSecond = (short)t.tm_sec;
    st->wMilliseconds = (short)(tv.tv_usec / 1000);
}

void GetLocalTime(SYSTEMTIME *st) { fill(st, localtime_r); }

void GetSystemTime(SYSTEMTIME *st) { fill(st, gmtime_r); }
