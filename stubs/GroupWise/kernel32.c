/* Stand-in for kernel32.dll's GetPrivateProfileStringA: reads a value from an INI file. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include "gwstandin.h"

size_t arg_length(const unsigned char *arg)
{
    return arg == NULL ? 0 : (size_t)*(const long long *)(arg - sizeof(long long));
}

char *arg_string(const unsigned char *arg, int path)
{
    size_t length = arg_length(arg);
    char *text = malloc(length + 1);
    size_t i;
    for (i = 0; i < length && arg[i] != 0; i++) {
        text[i] = (path && arg[i] == '\\') ? '/' : (char)arg[i];
    }
    text[i] = 0;
    return text;
}

void put_string(unsigned char *out, const char *text)
{
    size_t room = arg_length(out);
    if (room == 0) {
        return;
    }
    strncpy((char *)out, text, room - 1);
    out[room - 1] = 0;
}

static char *trim(char *text)
{
    char *end;
    while (isspace((unsigned char)*text)) {
        text++;
    }
    end = text + strlen(text);
    while (end > text && isspace((unsigned char)end[-1])) {
        *--end = 0;
    }
    return text;
}

/* Copies the value of key in section, or the default, into returned: at most size - 1 characters
   and a terminating zero. Returns the number of characters copied. */
unsigned int GetPrivateProfileStringA(const unsigned char *appName, const unsigned char *keyName,
    const unsigned char *defaultEntry, unsigned char *returned, unsigned int size, const unsigned char *fileName)
{
    char *section = arg_string(appName, 0), *key = arg_string(keyName, 0);
    char *value = arg_string(defaultEntry, 0), *file = arg_string(fileName, 1);
    char line[1024];
    int inSection = 0;
    FILE *ini = fopen(file, "r");
    size_t count;
    while (ini != NULL && fgets(line, sizeof line, ini) != NULL) {
        char *text = trim(line), *equals;
        if (*text == '[') {
            char *close = strchr(text, ']');
            if (close != NULL) {
                *close = 0;
            }
            inSection = strcasecmp(trim(text + 1), section) == 0;
        } else if (inSection && (equals = strchr(text, '=')) != NULL) {
            *equals = 0;
            if (strcasecmp(trim(text), key) == 0) {
                free(value);
                value = strdup(trim(equals + 1));
                break;
            }
        }
    }
    if (ini != NULL) {
        fclose(ini);
    }
    count = 0;
    if (size > 0) {
        count = strlen(value) < size - 1 ? strlen(value) : size - 1;
        memcpy(returned, value, count);
        returned[count] = 0;
    }
    free(section);
    free(key);
    free(value);
    free(file);
    return (unsigned int)count;
}
