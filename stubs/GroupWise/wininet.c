/* Stand-in for wininet.dll's InternetSetCookie: keeps each cookie with its URL, one a line
   ("<url> <cookie>"), in the cookie file that WININET_COOKIES names. */
#include <stdio.h>
#include <stdlib.h>

int InternetSetCookie(const char *url, const char *name, const char *data)
{
    const char *path = getenv("WININET_COOKIES");
    FILE *file = path == NULL ? NULL : fopen(path, "a");
    if (file == NULL) {
        return 0;
    }
    fprintf(file, "%s %s\n", url, data);
    fclose(file);
    return 1;
}
