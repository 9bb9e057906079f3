/*
 * Stand-in for Windows' kernel32 profile API, which Main.vb declares and which does not exist here.
 * Built by stubs/kernel32.targets into libkernel32.so beside each program, where Mono looks for
 * "kernel32". Only the two calls the code makes: GetPrivateProfileStringW and
 * WritePrivateProfileStringW. Their ByVal String arguments are VB "Declare" strings, which Mono
 * hands over as UTF-8; the returned string goes into a StringBuilder buffer of UTF-16 characters.
 * The ini file is read and written as UTF-8; a leading UTF-8 BOM is not skipped, as Windows reads
 * it as text before the first line, so that line is no section header. Section and key
 * names match case-insensitively; "\" in the file name is a path separator.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef uint16_t wchar16;

/* Copies UTF-8 text into a UTF-16 buffer of size wide characters; returns the characters copied. */
static int to_utf16(const char *s, size_t len, wchar16 *buf, int size)
{
    int o = 0;
    size_t i = 0;
    if (size <= 0)
        return 0;
    while (i < len) {
        unsigned char b = (unsigned char)s[i];
        uint32_t c;
        int extra = b >= 0xF0 ? 3 : b >= 0xE0 ? 2 : b >= 0xC0 ? 1 : 0;
        c = extra == 3 ? b & 0x07 : extra == 2 ? b & 0x0F : extra == 1 ? b & 0x1F : b;
        for (i++; extra > 0 && i < len; extra--, i++)
            c = (c << 6) | ((unsigned char)s[i] & 0x3F);
        if (c >= 0x10000) {
            if (o + 2 > size - 1)
                break;
            buf[o++] = (wchar16)(0xD800 + ((c - 0x10000) >> 10));
            buf[o++] = (wchar16)(0xDC00 + ((c - 0x10000) & 0x3FF));
        } else {
            if (o + 1 > size - 1)
                break;
            buf[o++] = (wchar16)c;
        }
    }
    buf[o] = 0;
    return o;
}

static char *file_path(const char *name)
{
    char *path = strdup(name), *p;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
}

/* Reads the whole file; *len gets its size. A missing file gives NULL. */
static char *read_file(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    char *data;
    long size;
    if (!f)
        return NULL;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    fseek(f, 0, SEEK_SET);
    data = malloc((size_t)size + 1);
    *len = fread(data, 1, (size_t)size, f);
    data[*len] = 0;
    fclose(f);
    return data;
}

static void trim(const char **start, const char **end)
{
    while (*start < *end && (**start == ' ' || **start == '\t'))
        (*start)++;
    while (*end > *start && ((*end)[-1] == ' ' || (*end)[-1] == '\t' || (*end)[-1] == '\r'))
        (*end)--;
}

static int same_name(const char *a, const char *a_end, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(a_end - a) == n && strncasecmp(a, name, n) == 0;
}

/* Walks the lines of data. Within the named section, finds the line of key; reports where the
 * section's last non-blank line ends and where the key's line and value lie. */
struct place {
    const char *section_end; /* end of the last non-blank line of the section, or NULL */
    const char *key_line, *key_line_end, *value, *value_end;
};

static void find(const char *data, const char *section, const char *key, struct place *pl)
{
    const char *line = data;
    int in_section = 0;
    memset(pl, 0, sizeof *pl);
    while (*line) {
        const char *eol = strchr(line, '\n'), *s = line, *e;
        if (!eol)
            eol = line + strlen(line);
        e = eol;
        trim(&s, &e);
        if (e > s && *s == '[' && e[-1] == ']') {
            in_section = same_name(s + 1, e - 1, section);
            if (in_section)
                pl->section_end = e;
        } else if (in_section && e > s) {
            const char *eq = memchr(s, '=', (size_t)(e - s));
            pl->section_end = e;
            if (eq && !pl->key_line) {
                const char *k = s, *k_end = eq, *v = eq + 1, *v_end = e;
                trim(&k, &k_end);
                trim(&v, &v_end);
                if (same_name(k, k_end, key)) {
                    pl->key_line = line;
                    pl->key_line_end = e;
                    pl->value = v;
                    pl->value_end = v_end;
                }
            }
        }
        line = *eol ? eol + 1 : eol;
    }
}

int GetPrivateProfileStringW(const char *section, const char *name, const char *def,
                             wchar16 *buf, int size, const char *file)
{
    char *path = file_path(file);
    const char *fallback = def ? def : "";
    size_t len = 0;
    char *data = read_file(path, &len);
    struct place pl;
    int copied;
    if (data)
        find(data, section, name, &pl);
    if (data && pl.key_line)
        copied = to_utf16(pl.value, (size_t)(pl.value_end - pl.value), buf, size);
    else
        copied = to_utf16(fallback, strlen(fallback), buf, size);
    free(data);
    free(path);
    return copied;
}

int WritePrivateProfileStringW(const char *section, const char *name, const char *text,
                               const char *file)
{
    char *path = file_path(file);
    size_t len = 0;
    char *data = read_file(path, &len);
    struct place pl;
    FILE *f;
    if (!data) {
        data = calloc(1, 1);
        len = 0;
    }
    find(data, section, name, &pl);
    f = fopen(path, "wb");
    if (!f) {
        free(data);
        free(path);
        return 0;
    }
    if (pl.key_line) {
        /* replace the key's line, keeping what follows it (its line ending) */
        fwrite(data, 1, (size_t)(pl.key_line - data), f);
        fprintf(f, "%s=%s", name, text);
        fputs(pl.key_line_end, f);
    } else if (pl.section_end) {
        /* add the key after the last line of its section */
        const char *rest = pl.section_end;
        while (*rest && *rest != '\n')
            rest++;
        fwrite(data, 1, (size_t)(rest - data), f);
        fprintf(f, "\n%s=%s", name, text);
        fputs(rest, f);
    } else {
        /* add the section at the end of the file */
        fwrite(data, 1, len, f);
        if (len > 0 && data[len - 1] != '\n')
            fputs("\n", f);
        fprintf(f, "[%s]\n%s=%s\n", section, name, text);
    }
    fclose(f);
    free(data);
    free(path);
    return 1;
}
