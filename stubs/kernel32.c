/* Stand-in for the parts of Windows' kernel32 that Password.NET declares.
 * GetPrivateProfileStringA and GetPrivateProfileIntA read an INI file for real, as Windows does:
 * "[section]" and "key=value" lines, names compared without regard to case, the default when
 * the section or the key is missing. The file's path may use "\" as Windows paths do. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *konec;

    while (isspace((unsigned char)*s)) s++;
    konec = s + strlen(s);
    while (konec > s && isspace((unsigned char)konec[-1])) *--konec = '\0';
    return s;
}

/* Copies the value of section/key into value (size bytes); returns 1 when found. */
static int find_value(const char *section, const char *key, const char *fileName, char *value, size_t size)
{
    char path[4096], line[4096];
    char *p, *radek, *rovnase;
    int vSekci = 0, nalezeno = 0;
    FILE *f;

    if (!section || !key || !fileName) return 0;
    strncpy(path, fileName, sizeof path - 1);
    path[sizeof path - 1] = '\0';
    for (p = path; *p; p++)
        if (*p == '\\') *p = '/';
    if (!(f = fopen(path, "r"))) return 0;
    while (!nalezeno && fgets(line, sizeof line, f)) {
        radek = trim(line);
        if (*radek == '[') {
            p = strchr(radek, ']');
            if (p) *p = '\0';
            vSekci = strcasecmp(trim(radek + 1), section) == 0;
        } else if (vSekci && (rovnase = strchr(radek, '='))) {
            *rovnase = '\0';
            if (strcasecmp(trim(radek), key) == 0) {
                strncpy(value, trim(rovnase + 1), size - 1);
                value[size - 1] = '\0';
                nalezeno = 1;
            }
        }
    }
    fclose(f);
    return nalezeno;
}

int GetPrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpDefault,
                             char *lpReturnedString, int nSize, const char *lpFileName)
{
    if (nSize <= 0) return 0;
    if (!find_value(lpAppName, lpKeyName, lpFileName, lpReturnedString, (size_t)nSize)) {
        strncpy(lpReturnedString, lpDefault ? lpDefault : "", nSize - 1);
        lpReturnedString[nSize - 1] = '\0';
    }
    return (int)strlen(lpReturnedString);
}

int GetPrivateProfileIntA(const char *lpAppName, const char *lpKeyName, int nDefault, const char *lpFileName)
{
    char value[64];

    if (!find_value(lpAppName, lpKeyName, lpFileName, value, sizeof value)) return nDefault;
    return atoi(value);
}
