/* Stand-in for kernel32.dll, which Linux lacks: only GetPrivateProfileStringA, the one Windows
 * call the form makes. stubs/run builds it into libkernel32.so and loads it with LD_PRELOAD,
 * where Mono finds it (Mono maps kernel32.dll to __Internal).
 * It reads [section] key=value from the INI file named, both names matched case-insensitively,
 * and copies the trimmed value, or the default when the file, section or key is missing, into
 * the buffer (at most size-1 characters); it returns how many characters it copied. A backslash
 * in the file's path is read as a separator. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s))
        s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = '\0';
    return s;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                                      char *buf, unsigned int size, const char *file)
{
    char path[4096], line[4096], value[4096], *p, *q;
    int insection = 0;
    size_t n;
    FILE *f;

    snprintf(value, sizeof value, "%s", def ? def : "");
    snprintf(path, sizeof path, "%s", file);
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    if ((f = fopen(path, "r")) != NULL) {
        while (fgets(line, sizeof line, f)) {
            p = trim(line);
            if (*p == '[' && (q = strchr(p, ']')) != NULL) {
                *q = '\0';
                insection = strcasecmp(trim(p + 1), section) == 0;
            } else if (insection && (q = strchr(p, '=')) != NULL) {
                *q = '\0';
                if (strcasecmp(trim(p), key) == 0) {
                    snprintf(value, sizeof value, "%s", q + 1);
                    break;
                }
            }
        }
        fclose(f);
    }
    if (size == 0)
        return 0;
    p = trim(value);
    n = strlen(p);
    if (n > size - 1)
        n = size - 1;
    memcpy(buf, p, n);
    buf[n] = '\0';
    return (unsigned int)n;
}
