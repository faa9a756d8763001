/* Stand-in for the two INI entries of Windows' kernel32 that src/Module1.vb declares
 * (GetPrivateProfileString, WritePrivateProfileStringA), over a plain INI text file of
 * "[section]" and "key=value" lines. Built as libkernel32.so by src/eFootball2021ModManager.vbproj
 * on Linux; Mono binds both Declares to it through src/App.config. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define MAX_LINES 1024
#define LINE_SIZE 1024

static void unix_path(const char *in, char *out, size_t size)
{
    size_t i;
    for (i = 0; in[i] && i + 1 < size; i++)
        out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = '\0';
}

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s)) s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1])) *--end = '\0';
    return s;
}

/* Reads the file's lines, without their line ends; returns their count, or -1 when it can't be read. */
static int read_lines(const char *path, char lines[][LINE_SIZE])
{
    int n = 0;
    FILE *f = fopen(path, "r");
    if (!f) return -1;
    while (n < MAX_LINES && fgets(lines[n], LINE_SIZE, f)) {
        lines[n][strcspn(lines[n], "\r\n")] = '\0';
        n++;
    }
    fclose(f);
    return n;
}

/* Is this line "[section]"? */
static int is_section(const char *line, const char *section)
{
    char copy[LINE_SIZE], *t;
    strcpy(copy, line);
    t = trim(copy);
    if (*t != '[' || t[strlen(t) - 1] != ']') return 0;
    t[strlen(t) - 1] = '\0';
    return section == NULL || strcasecmp(trim(t + 1), section) == 0;
}

/* Is this line "key=value"? Then *value points at the value inside line. */
static int is_key(char *line, const char *key, char **value)
{
    char copy[LINE_SIZE], *eq;
    strcpy(copy, line);
    eq = strchr(copy, '=');
    if (!eq) return 0;
    *eq = '\0';
    if (strcasecmp(trim(copy), key) != 0) return 0;
    *value = line + (eq - copy) + 1;
    return 1;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *buffer, int size, const char *file)
{
    static char lines[MAX_LINES][LINE_SIZE];
    char path[4096], *value = NULL;
    const char *found = def ? def : "";
    int n, i, in_section = 0;

    unix_path(file, path, sizeof path);
    n = read_lines(path, lines);
    for (i = 0; i < n; i++) {
        if (is_section(lines[i], NULL)) in_section = is_section(lines[i], section);
        else if (in_section && is_key(lines[i], key, &value)) { found = trim(value); break; }
    }
    if (size <= 0) return 0;
    strncpy(buffer, found, size - 1);
    buffer[size - 1] = '\0';
    return (int)strlen(buffer);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    static char lines[MAX_LINES + 2][LINE_SIZE];
    char path[4096], *old;
    int n, i, in_section = 0, section_end = -1, key_line = -1;
    FILE *f;

    unix_path(file, path, sizeof path);
    n = read_lines(path, lines);
    if (n < 0) n = 0;
    for (i = 0; i < n; i++) {
        if (is_section(lines[i], NULL)) {
            in_section = is_section(lines[i], section);
            if (in_section) section_end = i + 1;
        } else if (in_section) {
            if (is_key(lines[i], key, &old)) { key_line = i; break; }
            section_end = i + 1;
        }
    }
    if (key_line >= 0) {
        /* The key is there: replace its line. */
        snprintf(lines[key_line], LINE_SIZE, "%s=%s", key, value);
    } else if (section_end >= 0) {
        /* The section is there: add the key after its last line. */
        memmove(lines[section_end + 1], lines[section_end], (size_t)(n - section_end) * LINE_SIZE);
        snprintf(lines[section_end], LINE_SIZE, "%s=%s", key, value);
        n++;
    } else {
        /* Neither: add the section at the end. */
        snprintf(lines[n++], LINE_SIZE, "[%s]", section);
        snprintf(lines[n++], LINE_SIZE, "%s=%s", key, value);
    }
    f = fopen(path, "w");
    if (!f) return 0;
    for (i = 0; i < n; i++) fprintf(f, "%s\n", lines[i]);
    return fclose(f) == 0;
}
