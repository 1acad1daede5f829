/* Stand-in for Windows' kernel32.dll, built as libkernel32.so beside WinMaster.exe, where Mono
   looks for it. Only the two INI calls that Class_Function declares: files of "[Section]" and
   "Key=Value" lines, section and key names matched regardless of case, "\" in a path read as "/". */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static FILE *open_file(const char *path, const char *mode)
{
    char *name = strdup(path), *c;
    for (c = name; *c; c++)
        if (*c == '\\')
            *c = '/';
    FILE *file = fopen(name, mode);
    free(name);
    return file;
}

/* The whole file as a string, or NULL when it can't be read. */
static char *read_all(const char *path)
{
    FILE *file = open_file(path, "rb");
    if (!file)
        return NULL;
    fseek(file, 0, SEEK_END);
    long size = ftell(file);
    rewind(file);
    char *text = malloc(size + 1);
    text[fread(text, 1, size, file)] = 0;
    fclose(file);
    return text;
}

static void trim(const char **begin, const char **end)
{
    while (*begin < *end && isspace((unsigned char)**begin))
        (*begin)++;
    while (*end > *begin && isspace((unsigned char)(*end)[-1]))
        (*end)--;
}

static int same_name(const char *begin, const char *end, const char *name)
{
    trim(&begin, &end);
    return (size_t)(end - begin) == strlen(name) && strncasecmp(begin, name, end - begin) == 0;
}

/* Where Key stands in [Section]: its line (NULL if absent), and the end of the section's
   last line (NULL if there is no such section). */
struct place { const char *line, *line_end, *section_end; };

static struct place find(const char *text, const char *section, const char *key)
{
    struct place place = {NULL, NULL, NULL};
    int in_section = 0;
    const char *line = text;
    while (*line) {
        const char *end = line + strcspn(line, "\n"), *next = *end ? end + 1 : end, *begin = line;
        trim(&begin, &end);
        if (*begin == '[' && begin < end) {
            const char *close = memchr(begin, ']', end - begin);
            in_section = close && same_name(begin + 1, close, section) && !place.section_end;
            if (in_section)
                place.section_end = next;
        } else if (in_section && begin < end && *begin != ';') {
            const char *equals = memchr(begin, '=', end - begin);
            if (equals && !place.line && same_name(begin, equals, key)) {
                place.line = line;
                place.line_end = next;
            }
            place.section_end = next;
        }
        line = next;
    }
    return place;
}

int GetPrivateProfileString(const char *section, const char *key, const char *def,
                            char *retVal, int size, const char *filePath)
{
    char *text = read_all(filePath);
    const char *value = def ? def : "", *end = value + strlen(value);
    if (text) {
        struct place place = find(text, section, key);
        if (place.line) {
            value = strchr(place.line, '=') + 1;
            end = place.line_end;
        }
    }
    trim(&value, &end);
    int length = end - value < size ? (int)(end - value) : size - 1;
    if (size > 0) {
        memcpy(retVal, value, length);
        retVal[length] = 0;
    }
    free(text);
    return length < 0 ? 0 : length;
}

long WritePrivateProfileString(const char *section, const char *key, const char *val,
                               const char *filePath)
{
    char *text = read_all(filePath);
    if (!text)
        text = strdup("");
    struct place place = find(text, section, key);
    const char *cut = place.line ? place.line : place.section_end ? place.section_end : text + strlen(text);
    const char *rest = place.line ? place.line_end : cut;
    FILE *file = open_file(filePath, "wb");
    if (file) {
        fwrite(text, 1, cut - text, file);
        if (cut > text && cut[-1] != '\n')
            fputc('\n', file);
        if (!place.section_end)
            fprintf(file, "[%s]\n", section);
        fprintf(file, "%s=%s\n", key, val ? val : "");
        fputs(rest, file);
        fclose(file);
    }
    free(text);
    return file != NULL;
}
