/*
 * Stand-in for the two Windows kernel32 INI calls that WELROVO's IniFile declares
 * (GetPrivateProfileString, GetPrivateProfileInt). Built to libkernel32.so beside each program
 * and test; Mono hands over the strings as UTF-8. Sections and keys match without regard to
 * case; a missing file, section or key gives the default. A file name without a folder is looked
 * for in the Windows folder, here $WINDIR, else the current folder. Backslashes in paths become '/'.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = '\0';
    return s;
}

static FILE *open_ini(const char *name)
{
    char path[4096];
    const char *dir = getenv("WINDIR");
    char *p;
    if (!strchr(name, '/') && !strchr(name, '\\') && dir && *dir)
        snprintf(path, sizeof path, "%s/%s", dir, name);
    else
        snprintf(path, sizeof path, "%s", name);
    for (p = path; *p; p++)
        if (*p == '\\') *p = '/';
    return fopen(path, "r");
}

/* Copies the key's value into out (size n); returns 1 when found. */
static int find_value(const char *section, const char *key, const char *file, char *out, size_t n)
{
    char line[4096];
    int in_section = 0, found = 0;
    FILE *f = open_ini(file);
    if (!f) return 0;
    while (!found && fgets(line, sizeof line, f)) {
        char *s = trim(line), *eq;
        if (*s == '[') {
            char *e = strchr(s, ']');
            if (e) *e = '\0';
            in_section = strcasecmp(trim(s + 1), section) == 0;
        } else if (in_section && *s != ';' && (eq = strchr(s, '=')) != NULL) {
            *eq = '\0';
            if (strcasecmp(trim(s), key) == 0) {
                char *v = trim(eq + 1);
                size_t len = strlen(v);
                if (len >= 2 && v[0] == '"' && v[len - 1] == '"') { v[len - 1] = '\0'; v++; }
                snprintf(out, n, "%s", v);
                found = 1;
            }
        }
    }
    fclose(f);
    return found;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *returned, int size, const char *file)
{
    char value[4096];
    if (size <= 0) return 0;
    if (!section || !key || !file || !find_value(section, key, file, value, sizeof value))
        snprintf(value, sizeof value, "%s", def ? def : "");
    snprintf(returned, (size_t)size, "%s", value);
    return (int)strlen(returned);
}

int GetPrivateProfileInt(const char *section, const char *key, int def, const char *file)
{
    char value[4096];
    if (!section || !key || !file || !find_value(section, key, file, value, sizeof value))
        return def;
    return isdigit((unsigned char)value[0]) ? atoi(value) : 0;
}
