/* Stand-in for the Windows system DLLs that the program declares (kernel32, dwmapi, UxTheme,
 * shell32), built as one native library that App.exe.config maps to each DLL name.
 * kernel32's private-profile calls read and write real INI files; dwmapi answers that desktop
 * composition is off; UxTheme and shell32 do nothing. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* The program builds paths with backslashes; turn them into slashes. */
static char *unix_path(const char *p)
{
    char *s = strdup(p), *c;
    for (c = s; *c; c++)
        if (*c == '\\') *c = '/';
    return s;
}

static char *trim(char *s)
{
    char *e;
    while (*s == ' ' || *s == '\t') s++;
    e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r' || e[-1] == '\n')) *--e = 0;
    return s;
}

/* Reads the whole file; returns NULL when it cannot be read. */
static char *read_all(const char *path)
{
    FILE *f = fopen(path, "rb");
    long n;
    char *b;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    fseek(f, 0, SEEK_SET);
    b = malloc(n + 1);
    n = (long)fread(b, 1, n, f);
    b[n] = 0;
    fclose(f);
    return b;
}

/* Is this line "[section]"? */
static int is_section(const char *line, const char *section)
{
    char buf[1024], *t, *e;
    snprintf(buf, sizeof buf, "%s", line);
    t = trim(buf);
    if (*t != '[' || !(e = strchr(t, ']'))) return 0;
    *e = 0;
    return section == NULL || strcasecmp(trim(t + 1), section) == 0;
}

/* If the line is "key=value" for this key, returns a pointer to the value within the line. */
static const char *key_value(const char *line, const char *key)
{
    const char *eq = strchr(line, '=');
    char buf[1024];
    size_t n;
    if (!eq || (n = (size_t)(eq - line)) >= sizeof buf) return NULL;
    memcpy(buf, line, n);
    buf[n] = 0;
    return strcasecmp(trim(buf), key) == 0 ? eq + 1 : NULL;
}

/* Copies at most size - 1 characters and a terminating null; returns the count copied. */
static int copy_out(const char *value, char *out, int size)
{
    int n = (int)strlen(value);
    if (size <= 0) return 0;
    if (n > size - 1) n = size - 1;
    memcpy(out, value, n);
    out[n] = 0;
    return n;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *out, int size, const char *file)
{
    char *path = unix_path(file), *text = read_all(path), *line, *save = NULL;
    int in_section = 0, n = -1;
    free(path);
    if (text && section && key) {
        for (line = strtok_r(text, "\n", &save); line; line = strtok_r(NULL, "\n", &save)) {
            if (is_section(line, NULL)) {
                in_section = is_section(line, section);
            } else if (in_section) {
                const char *v = key_value(line, key);
                if (v) {
                    char buf[4096];
                    snprintf(buf, sizeof buf, "%s", v);
                    n = copy_out(trim(buf), out, size);
                    break;
                }
            }
        }
    }
    free(text);
    if (n < 0) {
        char buf[4096];
        snprintf(buf, sizeof buf, "%s", def ? def : "");
        n = copy_out(trim(buf), out, size);
    }
    return n;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value,
                              const char *file)
{
    char *path = unix_path(file), *text = read_all(path), *line, *save = NULL;
    char *out;
    size_t cap, len = 0;
    int in_section = 0, found_section = 0, done = 0;
    FILE *f;
    if (!section || !key || !value) { free(path); free(text); return 0; }
    cap = (text ? strlen(text) : 0) + strlen(section) + strlen(key) + strlen(value) + 64;
    out = malloc(cap);
    out[0] = 0;
#define EMIT(...) (len += (size_t)snprintf(out + len, cap - len, __VA_ARGS__))
    if (text) {
        for (line = strtok_r(text, "\n", &save); line; line = strtok_r(NULL, "\n", &save)) {
            char *l = line;
            size_t ll = strlen(l);
            if (ll && l[ll - 1] == '\r') l[ll - 1] = 0;
            if (is_section(l, NULL)) {
                if (in_section && !done) { EMIT("%s=%s\r\n", key, value); done = 1; }
                in_section = is_section(l, section);
                found_section |= in_section;
            } else if (in_section && !done && key_value(l, key)) {
                EMIT("%s=%s\r\n", key, value);
                done = 1;
                continue;
            }
            EMIT("%s\r\n", l);
        }
    }
    if (!done) {
        if (!found_section) EMIT("[%s]\r\n", section);
        EMIT("%s=%s\r\n", key, value);
    }
#undef EMIT
    f = fopen(path, "wb");
    free(path);
    free(text);
    if (!f) { free(out); return 0; }
    fwrite(out, 1, len, f);
    fclose(f);
    free(out);
    return 1;
}

int DwmIsCompositionEnabled(int *enabled)
{
    *enabled = 0;
    return 0;
}

int DwmExtendFrameIntoClientArea(void *hwnd, void *margins)
{
    return 0;
}

int SetWindowThemeAttribute(void *hwnd, int type, void *attributes, unsigned size)
{
    return 0;
}

void SHChangeNotify(int event, unsigned flags, void *item1, void *item2)
{
}
