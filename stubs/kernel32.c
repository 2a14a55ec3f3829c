/* Stand-in for the profile functions of the Windows library kernel32 that INIModule declares
 * (GetPrivateProfileStringW, WritePrivateProfileStringA/W), built as libkernel32.so. The runtime
 * hands every string over as UTF-8; paths come with backslashes. A file in UTF-16 (with its byte
 * order mark) is read and written back in UTF-16, any other file as it is. */
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

typedef struct {
    char *text;   /* the file as UTF-8, without a byte order mark */
    int utf16;
} Profile;

static char *file_path(const char *name)
{
    char *path = strdup(name), *p;
    for (p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    return path;
}

static char *convert(const char *to, const char *from, const char *in, size_t in_len, size_t *out_len)
{
    iconv_t cd = iconv_open(to, from);
    size_t size = in_len * 2 + 4, left = size;
    char *out = malloc(size), *src = (char *)in, *dst = out;
    iconv(cd, &src, &in_len, &dst, &left);
    iconv_close(cd);
    *out_len = size - left;
    return out;
}

static Profile read_profile(const char *name)
{
    Profile profile = {NULL, 0};
    char *path = file_path(name), *data = NULL;
    size_t len = 0;
    FILE *f = fopen(path, "rb");
    if (f) {
        fseek(f, 0, SEEK_END);
        len = (size_t)ftell(f);
        rewind(f);
        data = malloc(len + 1);
        len = fread(data, 1, len, f);
        fclose(f);
    }
    if (len >= 2 && (unsigned char)data[0] == 0xFF && (unsigned char)data[1] == 0xFE) {
        profile.utf16 = 1;
        profile.text = convert("UTF-8", "UTF-16LE", data + 2, len - 2, &len);
        free(data);
    } else {
        profile.text = data ? data : malloc(1);
    }
    profile.text = realloc(profile.text, len + 1);
    profile.text[len] = 0;
    free(path);
    return profile;
}

/* Splits the text into its lines, without their line breaks; *count is set to their number. */
static char **split_lines(char *text, size_t *count)
{
    char **lines = malloc((strlen(text) + 2) * sizeof *lines), *end;
    *count = 0;
    while (*text) {
        lines[(*count)++] = text;
        if ((end = strchr(text, '\n')) == NULL)
            break;
        *end = 0;
        if (end > text && end[-1] == '\r')
            end[-1] = 0;
        text = end + 1;
    }
    return lines;
}

static const char *skip_blanks(const char *s)
{
    while (*s == ' ' || *s == '\t')
        s++;
    return s;
}

/* Whether the line is "[app]", in any letter case. */
static int is_section(const char *line, const char *app)
{
    line = skip_blanks(line);
    return *line == '[' && strncasecmp(line + 1, app, strlen(app)) == 0 && line[1 + strlen(app)] == ']';
}

/* The value of the line "key=value", in any letter case of key; NULL on another line. */
static const char *key_value(const char *line, const char *key)
{
    line = skip_blanks(line);
    if (*line == '[' || strncasecmp(line, key, strlen(key)) != 0)
        return NULL;
    line = skip_blanks(line + strlen(key));
    return *line == '=' ? skip_blanks(line + 1) : NULL;
}

/* Finds section app: the index of its heading, of its last line that is not blank, and of the line
 * of key in it (-1 where there is none). */
static void find_key(char **lines, size_t count, const char *app, const char *key, long *heading, long *last, long *found)
{
    size_t i;
    *heading = *last = *found = -1;
    for (i = 0; i < count; i++) {
        if (*skip_blanks(lines[i]) == '[') {
            if (*heading >= 0)
                break;
            if (is_section(lines[i], app))
                *heading = *last = (long)i;
        } else if (*heading >= 0) {
            if (*skip_blanks(lines[i]))
                *last = (long)i;
            if (*found < 0 && key && key_value(lines[i], key))
                *found = (long)i;
        }
    }
}

static size_t utf8_chars(const char *s, size_t bytes)
{
    size_t n = 0, i;
    for (i = 0; i < bytes; i++)
        if (((unsigned char)s[i] & 0xC0) != 0x80)
            n++;
    return n;
}

int GetPrivateProfileStringW(const char *app, const char *key, const char *def, char *buffer, int size, const char *file)
{
    Profile profile = read_profile(file);
    size_t count, len = 0;
    char **lines = split_lines(profile.text, &count);
    const char *value = def ? def : "";
    long heading, last, found;
    find_key(lines, count, app, key, &heading, &last, &found);
    if (found >= 0)
        value = key_value(lines[found], key);
    if (size > 0) {
        len = strlen(value);
        while (len > 0 && (value[len - 1] == ' ' || value[len - 1] == '\t'))
            len--;
        if (len > (size_t)size - 1)
            len = (size_t)size - 1;
        memcpy(buffer, value, len);
        buffer[len] = 0;
    }
    free(lines);
    free(profile.text);
    return (int)utf8_chars(buffer, len);
}

/* Sets key of section app to value, adding the section or the key where they are missing; a NULL
 * value removes the key. The other lines of the file stay as they were. */
int WritePrivateProfileStringW(const char *app, const char *key, const char *value, const char *file)
{
    Profile profile = read_profile(file);
    size_t count, i, len = strlen(profile.text);
    char **lines = split_lines(profile.text, &count), *entry = NULL, *out, *path, *data;
    long heading, last, found;
    FILE *f;
    find_key(lines, count, app, key, &heading, &last, &found);
    if (key && value) {
        entry = malloc(strlen(key) + strlen(value) + 2);
        sprintf(entry, "%s=%s", key, value);
    }
    out = calloc(len + count * 2 + (entry ? strlen(entry) : 0) + strlen(app) + 16, 1);
    for (i = 0; i < count; i++) {
        if ((long)i != found) {
            strcat(out, lines[i]);
            strcat(out, "\r\n");
        } else if (entry) {
            strcat(strcat(out, entry), "\r\n");
        }
        if ((long)i == last && found < 0 && entry)
            strcat(strcat(out, entry), "\r\n");
    }
    if (heading < 0 && entry)
        strcat(strcat(strcat(strcat(strcat(out, "["), app), "]\r\n"), entry), "\r\n");
    path = file_path(file);
    if ((f = fopen(path, "wb")) != NULL) {
        len = strlen(out);
        if (profile.utf16) {
            data = convert("UTF-16LE", "UTF-8", out, len, &len);
            fwrite("\xFF\xFE", 1, 2, f);
            fwrite(data, 1, len, f);
            free(data);
        } else {
            fwrite(out, 1, len, f);
        }
        fclose(f);
    }
    free(path);
    free(out);
    free(entry);
    free(lines);
    free(profile.text);
    return f != NULL;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file)
{
    return WritePrivateProfileStringW(app, key, value, file);
}
