/* Stand-in for KERNEL32.DLL's GetPrivateProfileString and WritePrivateProfileString, the two
   profile functions that Form1 calls, for running under Mono where no Windows DLL can be had.
   The program's App.config maps KERNEL32.DLL to this library. Strings arrive as UTF-8. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct {
    char *path;
    char *text;
    char **line;
    int count;
} Profile;

/* Cuts the spaces from both ends of s in place. */
static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) end--;
    *end = '\0';
    return s;
}

/* Reads the file into lines; a missing file has none. "\" in the path is a separator. */
static void load(Profile *p, const char *path)
{
    FILE *f;
    long size = 0;
    char *c;
    p->path = strdup(path);
    for (c = p->path; *c; c++) if (*c == '\\') *c = '/';
    f = fopen(p->path, "rb");
    if (f && fseek(f, 0, SEEK_END) == 0) size = ftell(f);
    p->text = malloc(size + 1);
    if (f) {
        rewind(f);
        size = fread(p->text, 1, size, f);
        fclose(f);
    }
    p->text[size] = '\0';
    p->line = malloc(sizeof(char *) * (size + 1));
    p->count = 0;
    for (c = p->text; *c; ) {
        p->line[p->count++] = c;
        c += strcspn(c, "\n");
        if (*c) *c++ = '\0';
    }
}

static void unload(Profile *p)
{
    free(p->path);
    free(p->text);
    free(p->line);
}

/* Returns the line of the key in the section, or -1; *end is the line after the section's last
   entry, or -1 where there is no such section. Names match without regard to case. */
static int find(Profile *p, const char *section, const char *key, int *end)
{
    int i, in = 0, at = -1;
    *end = -1;
    for (i = 0; i < p->count; i++) {
        char *copy = strdup(p->line[i]), *s = trim(copy), *eq = strchr(s, '=');
        if (*s == '[') {
            s[strcspn(s, "]")] = '\0';
            in = strcasecmp(trim(s + 1), section) == 0;
            if (in) *end = i + 1;
        } else if (in && *s) {
            *end = i + 1;
            if (eq && at < 0) {
                *eq = '\0';
                if (strcasecmp(trim(s), key) == 0) at = i;
            }
        }
        free(copy);
    }
    return at;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *returned, int size, const char *path)
{
    Profile p;
    int end, at, n;
    const char *value = def;
    load(&p, path);
    at = find(&p, section, key, &end);
    if (at >= 0) value = trim(strchr(p.line[at], '=') + 1);
    n = strlen(value);
    if (n > size - 1) {
        n = size - 1;
        /* A UTF-8 character is not cut in two. */
        while (n > 0 && (value[n] & 0xC0) == 0x80) n--;
    }
    memcpy(returned, value, n);
    returned[n] = '\0';
    unload(&p);
    return n;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value,
                              const char *path)
{
    Profile p;
    int end, at, i, ok = 0;
    FILE *f;
    load(&p, path);
    at = find(&p, section, key, &end);
    f = fopen(p.path, "wb");
    if (f) {
        for (i = 0; i <= p.count; i++) {
            if (i == (at >= 0 ? at : end)) fprintf(f, "%s=%s\n", key, value);
            if (i < p.count && i != at) fprintf(f, "%s\n", p.line[i]);
        }
        if (end < 0) fprintf(f, "[%s]\n%s=%s\n", section, key, value);
        ok = fclose(f) == 0;
    }
    unload(&p);
    return ok;
}
