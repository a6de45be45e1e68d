/* Stand-in for the Windows DLL kernel32 for running under Mono on Linux: real INI files
 * ([section] headers, key=value lines, section and key names matched ignoring case).
 * Functions: GetPrivateProfileStringA, WritePrivateProfileStringA. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

/* Windows path to Linux path: backslashes become slashes. */
static void to_unix(char *dst, const char *src, size_t size)
{
    snprintf(dst, size, "%s", src ? src : "");
    for (; *dst; dst++)
        if (*dst == '\\')
            *dst = '/';
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s))
        s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1]))
        *--e = '\0';
    return s;
}

/* Splits a line in place: 1 for "[name]", 2 for "name=value", 0 for anything else. */
static int parse(char *line, char **name, char **value)
{
    char *s = trim(line), *p;
    if (*s == '[' && (p = strchr(s, ']'))) {
        *p = '\0';
        *name = trim(s + 1);
        return 1;
    }
    if (*s != ';' && (p = strchr(s, '='))) {
        *p = '\0';
        *name = trim(s);
        *value = trim(p + 1);
        return 2;
    }
    return 0;
}

/* The whole file as a string, or NULL when it cannot be read. */
static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    char *s;
    long n;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    s = malloc(n + 1);
    n = fread(s, 1, n, f);
    s[n] = '\0';
    fclose(f);
    return s;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *buf, int size, const char *filename)
{
    char path[4096], *line = NULL, *name, *value;
    const char *found = def ? def : "";
    size_t cap = 0;
    int in_section = 0, n;
    FILE *f;

    if (size <= 0)
        return 0;
    to_unix(path, filename, sizeof path);
    f = fopen(path, "r");
    while (f && getline(&line, &cap, f) >= 0) {
        switch (parse(line, &name, &value)) {
        case 1:
            in_section = strcasecmp(name, section) == 0;
            break;
        case 2:
            if (in_section && strcasecmp(name, key) == 0) {
                found = value;
                goto done;
            }
            break;
        }
    }
done:
    n = snprintf(buf, size, "%s", found);
    if (n > size - 1)
        n = size - 1;
    free(line);
    if (f)
        fclose(f);
    return n;
}

/* Sets key=value in the section, adding the section or key when missing and keeping every
 * other line; a NULL value deletes the key. */
int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *filename)
{
    char path[4096], *old, *line, *next, *copy, *name, *val;
    int in_section = 0, found = 0, done = 0;
    FILE *f;

    if (!section || !key)
        return 0;
    to_unix(path, filename, sizeof path);
    old = read_all(path);
    f = fopen(path, "w");
    if (!f) {
        free(old);
        return 0;
    }
    for (line = old; line && *line; line = next) {
        size_t len;
        next = strchr(line, '\n');
        next = next ? next + 1 : line + strlen(line);
        len = next - line;
        copy = strndup(line, len);
        switch (parse(copy, &name, &val)) {
        case 1:
            if (in_section && !done) {   /* end of our section: the key goes here */
                if (value)
                    fprintf(f, "%s=%s\n", key, value);
                done = 1;
            }
            in_section = strcasecmp(name, section) == 0;
            found |= in_section;
            break;
        case 2:
            if (in_section && !done && strcasecmp(name, key) == 0) {
                if (value)                /* the key keeps its spelling in the file */
                    fprintf(f, "%s=%s\n", name, value);
                done = 1;
                len = 0;                 /* the old line is dropped */
            }
            break;
        }
        free(copy);
        fwrite(line, 1, len, f);
        if (len && line[len - 1] != '\n')
            fputc('\n', f);
    }
    if (!done && value) {
        if (!found)
            fprintf(f, "[%s]\n", section);
        fprintf(f, "%s=%s\n", key, value);
    }
    free(old);
    return fclose(f) == 0;
}
