/* Stand-in for kernel32's GetPrivateProfileStringA (no kernel32 here): reads a real INI file, built into libkernel32.so. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *e = s + strlen(s);
    while (isspace((unsigned char)*s)) s++;
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Copies at most size - 1 characters and a terminator; returns the number copied, as Windows does. */
static unsigned int put(char *buf, unsigned int size, const char *value)
{
    size_t n = strlen(value);
    if (size == 0) return 0;
    if (n > size - 1) n = size - 1;
    memcpy(buf, value, n);
    buf[n] = 0;
    return (unsigned int)n;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *buf, unsigned int size, const char *file)
{
    char path[4096], line[4096], *p;
    int in_section = 0;
    FILE *f;
    snprintf(path, sizeof path, "%s", file);
    for (p = path; *p; p++) if (*p == '\\') *p = '/';
    if ((f = fopen(path, "r")) != NULL) {
        while (fgets(line, sizeof line, f)) {
            char *s = trim(line), *eq;
            size_t n;
            if (*s == '[') {
                char *end = strchr(s, ']');
                if (end) *end = 0;
                in_section = strcasecmp(trim(s + 1), section) == 0;
            } else if (in_section && *s != ';' && (eq = strchr(s, '=')) != NULL) {
                *eq = 0;
                if (strcasecmp(trim(s), key) != 0) continue;
                s = trim(eq + 1);
                n = strlen(s);
                if (n >= 2 && (s[0] == '"' || s[0] == '\'') && s[n - 1] == s[0]) { s[n - 1] = 0; s++; }
                fclose(f);
                return put(buf, size, s);
            }
        }
        fclose(f);
    }
    snprintf(line, sizeof line, "%s", def ? def : "");
    for (p = line + strlen(line); p > line && isspace((unsigned char)p[-1]); ) *--p = 0; /* trailing blanks only */
    return put(buf, size, line);
}
