/* Stand-in for the two INI functions of Windows' kernel32.dll that hiddis calls:
 * GetPrivateProfileStringA and WritePrivateProfileStringA, built into libkernel32.so beside
 * hiddis.exe and reached through the dllmap in App.config (hiddis.exe.config).
 * The file format is Windows' own: [SECTION] lines and KEY=VALUE lines below them;
 * sections and keys are found whatever their case; backslashes in paths are read as slashes. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static char *unixPath(const char *fileName) {
    char *path = strdup(fileName);
    for (char *c = path; *c; c++)
        if (*c == '\\') *c = '/';
    return path;
}

static char *trim(char *text) {
    while (isspace((unsigned char)*text)) text++;
    char *end = text + strlen(text);
    while (end > text && isspace((unsigned char)end[-1])) *--end = 0;
    return text;
}

/* 1 when the line is a section header, and sets *name to the section's name */
static int isSection(char *line, char **name) {
    char *text = trim(line);
    char *close = strchr(text, ']');
    if (text[0] != '[' || !close) return 0;
    *close = 0;
    *name = trim(text + 1);
    return 1;
}

/* 1 when the line is KEY=VALUE with the key asked for, and sets *value */
static int isKey(char *line, const char *key, char **value) {
    char *equals = strchr(line, '=');
    if (!equals) return 0;
    *equals = 0;
    int found = strcasecmp(trim(line), key) == 0;
    *value = trim(equals + 1);
    return found;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *defaultValue,
                             char *returned, int size, const char *fileName) {
    const char *result = defaultValue ? defaultValue : "";
    char line[8192], *name, *value, *found = NULL;
    int inSection = 0;
    char *path = unixPath(fileName);
    FILE *file = fopen(path, "r");
    free(path);
    while (file && !found && fgets(line, sizeof line, file)) {
        char copy[8192];
        strcpy(copy, line);
        if (isSection(copy, &name)) inSection = strcasecmp(name, section) == 0;
        else if (inSection && isKey(line, key, &value)) found = value;
    }
    if (found) result = found;
    if (file) fclose(file);
    if (size <= 0) return 0;
    int length = (int)strlen(result);
    if (length > size - 1) length = size - 1;
    memcpy(returned, result, length);
    returned[length] = 0;
    return length;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *fileName) {
    if (!section || !key) return 1; /* WritePrivateProfileString(NULL, NULL, NULL, file) only flushes */
    char *path = unixPath(fileName);
    FILE *file = fopen(path, "r");
    size_t used = 0, room = 4096;
    char *output = malloc(room), line[8192], *name, *oldValue;
    int inSection = 0, sectionSeen = 0, written = 0;
#define PUT(...) do { size_t need = snprintf(NULL, 0, __VA_ARGS__) + 1; \
        while (used + need > room) output = realloc(output, room *= 2); \
        used += sprintf(output + used, __VA_ARGS__); } while (0)
    while (file && fgets(line, sizeof line, file)) {
        char copy[8192], keyLine[8192];
        strcpy(copy, line);
        strcpy(keyLine, line);
        if (isSection(copy, &name)) {
            if (inSection && !written && value) PUT("%s=%s\r\n", key, value);
            if (inSection) written = 1;
            inSection = strcasecmp(name, section) == 0;
            sectionSeen |= inSection;
        } else if (inSection && isKey(keyLine, key, &oldValue)) {
            if (!written && value) PUT("%s=%s\r\n", key, value);
            written = 1;
            continue;
        }
        PUT("%s", line);
        if (line[strlen(line) - 1] != '\n') PUT("\r\n");
    }
    if (file) fclose(file);
    if (!written && value) {
        if (!sectionSeen) PUT("[%s]\r\n", section);
        PUT("%s=%s\r\n", key, value);
    }
    file = fopen(path, "w");
    free(path);
    if (!file) { free(output); return 0; }
    fwrite(output, 1, used, file);
    fclose(file);
    free(output);
    return 1;
}
