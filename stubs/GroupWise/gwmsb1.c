/* Stand-in for the GroupWise client's gwmsb1 check of a server certificate the system does not
   trust: it is accepted (0) only when the user has accepted it before, that is when its bytes equal
   one of the files in the folder that GW_ACCEPTED_CERTS names; any other is refused (1). */
#include <dirent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static int same_bytes(const char *path, const unsigned char *cert, int certSize)
{
    FILE *file = fopen(path, "rb");
    unsigned char *bytes = malloc(certSize + 1);
    int same = file != NULL && fread(bytes, 1, certSize + 1, file) == (size_t)certSize
        && memcmp(bytes, cert, certSize) == 0;
    if (file != NULL) {
        fclose(file);
    }
    free(bytes);
    return same;
}

int _AuthServerCertificates(const unsigned short *server, const unsigned char *cert, int certSize, int caller)
{
    const char *folder = getenv("GW_ACCEPTED_CERTS");
    DIR *dir = folder == NULL ? NULL : opendir(folder);
    struct dirent *item;
    char path[4096];
    int refused = 1;
    while (refused && dir != NULL && (item = readdir(dir)) != NULL) {
        snprintf(path, sizeof path, "%s/%s", folder, item->d_name);
        refused = !same_bytes(path, cert, certSize);
    }
    if (dir != NULL) {
        closedir(dir);
    }
    return refused;
}
