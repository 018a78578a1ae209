/* Stand-in for the two Windows kernel32 profile functions that IniFile calls
 * (GetPrivateProfileString, WritePrivateProfileString): reads and writes real ini files.
 * Paths may use backslashes, as the callers build them; section and key names match without
 * regard to case, as on Windows. Built as libkernel32.so; Mono loads it for DllImport("kernel32"). */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *unix_path(const char *p) {
    char *s = strdup(p ? p : "");
    for (char *c = s; *c; c++) if (*c == '\\') *c = '/';
    return s;
}

static char *trim(char *s) {
    while (isspace((unsigned char)*s)) s++;
    char *e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Reads the whole file as lines; returns count, lines in *out (caller frees). */
static int read_lines(const char *path, char ***out) {
    FILE *f = fopen(path, "r");
    int n = 0, cap = 16;
    char **lines = malloc(cap * sizeof(char *));
    if (f) {
        char buf[4096];
        while (fgets(buf, sizeof buf, f)) {
            size_t l = strlen(buf);
            while (l && (buf[l - 1] == '\n' || buf[l - 1] == '\r')) buf[--l] = 0;
            if (n == cap) lines = realloc(lines, (cap *= 2) * sizeof(char *));
            lines[n++] = strdup(n == 0 && (unsigned char)buf[0] == 0xEF ? buf + 3 : buf);
        }
        fclose(f);
    }
    *out = lines;
    return n;
}

static int is_section(const char *line, const char *section) {
    char tmp[4096];
    strncpy(tmp, line, sizeof tmp - 1); tmp[sizeof tmp - 1] = 0;
    char *t = trim(tmp);
    size_t l = strlen(t);
    if (l < 2 || t[0] != '[' || t[l - 1] != ']') return -1;
    t[l - 1] = 0;
    return strcasecmp(trim(t + 1), section) == 0;
}

/* Returns the value part when the line is "key=value" for this key, else NULL. */
static char *key_value(const char *line, const char *key, char *tmp, size_t size) {
    strncpy(tmp, line, size - 1); tmp[size - 1] = 0;
    char *eq = strchr(tmp, '=');
    if (!eq) return NULL;
    *eq = 0;
    if (strcasecmp(trim(tmp), key) != 0) return NULL;
    return trim(eq + 1);
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *ret, int size, const char *file) {
    char *path = unix_path(file);
    char **lines; int n = read_lines(path, &lines);
    const char *found = NULL;
    char tmp[4096];
    int in = 0;
    for (int i = 0; i < n && !found; i++) {
        int s = is_section(lines[i], section ? section : "");
        if (s >= 0) { in = s; continue; }
        if (in && key) found = key_value(lines[i], key, tmp, sizeof tmp);
    }
    const char *v = found ? found : (def ? def : "");
    int len = 0;
    if (size > 0) {
        strncpy(ret, v, size - 1);
        ret[size - 1] = 0;
        len = (int)strlen(ret);
    }
    for (int i = 0; i < n; i++) free(lines[i]);
    free(lines); free(path);
    return len;
}

long WritePrivateProfileString(const char *section, const char *key, const char *val, const char *file) {
    char *path = unix_path(file);
    char **lines; int n = read_lines(path, &lines);
    FILE *f = fopen(path, "w");
    if (!f) { free(path); return 0; }
    char tmp[4096];
    int in = 0, done = 0, seen = 0;
    for (int i = 0; i < n; i++) {
        int s = is_section(lines[i], section);
        if (s >= 0) {
            if (in && !done && key && val) { fprintf(f, "%s=%s\n", key, val); done = 1; }
            in = s; if (s) seen = 1;
            fprintf(f, "%s\n", lines[i]);
            continue;
        }
        if (in && key && key_value(lines[i], key, tmp, sizeof tmp)) {
            if (!done && val) fprintf(f, "%s=%s\n", key, val);
            done = 1;
            continue;
        }
        fprintf(f, "%s\n", lines[i]);
    }
    if (!done && key && val) {
        if (!seen) fprintf(f, "[%s]\n", section);
        fprintf(f, "%s=%s\n", key, val);
    }
    fclose(f);
    for (int i = 0; i < n; i++) free(lines[i]);
    free(lines); free(path);
    return 1;
}
