/* Stand-in for the GroupWise client's document store library (GWODM132.DLL). Documents live in the
   folder that GW_STORE names: <n>.info holds a document's title, extension and version, <n><ext> its
   file, <n>.lock is there while it is open to modify and <n>.v<k><ext> keeps each saved version.
   What the client's dialogs would ask the user comes from settings standing in for the user's
   answers:
     GW_SELECT        the document the open dialog picks: "<n>", "<n> view", or "appselect"
     GW_SAVEAS_TITLE  the title the save-as dialog gives a new document, or "appselect"
     GW_PENDING_DOC   the document the client asks excel.exe to open at start
   With none set, a dialog answers GW_E_CANCEL. GW_INTEGRATION=OFF turns integration off, and
   GW_CLIENT_DIR is the client's folder, holding gwappint.inf. */
#include <dirent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <unistd.h>
#include "gwstandin.h"

enum { GW_OK = 0, GW_E_CANCEL = 2, GW_E_NODMS = 3, GW_E_APPSELECT = 6, GW_E_INUSE = 10, GW_E_DOCID = 11, GW_E_ITEM = 14 };
enum { GW_NAME = 2, GW_TITLETEXT = 4, GW_VIEWMODE = 2 };

#define ID_PREFIX "::ODMA\\GRPWISE\\STORE.PO.LIB:"

typedef struct { int number; char title[256]; char ext[16]; int version; } Doc;

static const char *store(void)
{
    return getenv("GW_STORE");
}

static void doc_path(char *path, const Doc *doc, const char *suffix)
{
    snprintf(path, 1024, "%s/%d%s", store(), doc->number, suffix);
}

static int load(Doc *doc, int number)
{
    char path[1024];
    FILE *info;
    doc->number = number;
    doc_path(path, doc, ".info");
    info = store() == NULL ? NULL : fopen(path, "r");
    if (info == NULL) {
        return 0;
    }
    if (fgets(doc->title, sizeof doc->title, info) == NULL || fscanf(info, "%15s %d", doc->ext, &doc->version) != 2) {
        fclose(info);
        return 0;
    }
    doc->title[strcspn(doc->title, "\n")] = 0;
    fclose(info);
    return 1;
}

static void save(const Doc *doc)
{
    char path[1024];
    FILE *info;
    doc_path(path, doc, ".info");
    info = fopen(path, "w");
    fprintf(info, "%s\n%s %d\n", doc->title, doc->ext, doc->version);
    fclose(info);
}

/* The document a DocId names: the number after its last colon. */
static int load_id(Doc *doc, const unsigned char *docId)
{
    char *id = arg_string(docId, 0);
    char *colon = strrchr(id, ':');
    int found = strstr(id, "::ODMA\\GRPWISE") != NULL && colon != NULL && load(doc, atoi(colon + 1));
    free(id);
    return found;
}

static void put_id(unsigned char *out, const Doc *doc)
{
    char id[64];
    snprintf(id, sizeof id, ID_PREFIX "%d", doc->number);
    put_string(out, id);
}

static int create(Doc *doc, const char *title, const char *ext)
{
    DIR *dir = opendir(store());
    struct dirent *item;
    int last = 0;
    if (dir == NULL) {
        return GW_E_NODMS;
    }
    while ((item = readdir(dir)) != NULL) {
        const char *dot = strchr(item->d_name, '.');
        if (dot != NULL && strcmp(dot, ".info") == 0 && atoi(item->d_name) > last) {
            last = atoi(item->d_name);
        }
    }
    closedir(dir);
    doc->number = last + 1;
    snprintf(doc->title, sizeof doc->title, "%s", title);
    snprintf(doc->ext, sizeof doc->ext, "%s", ext);
    doc->version = 0;
    save(doc);
    return GW_OK;
}

int GWGetPendingDoc(const unsigned char *appExecutable, unsigned char *docId)
{
    char *app = arg_string(appExecutable, 0);
    const char *pending = getenv("GW_PENDING_DOC");
    Doc doc;
    int ret = GW_E_CANCEL;
    if (strcasecmp(app, "excel.exe") == 0 && pending != NULL && load(&doc, atoi(pending))) {
        put_id(docId, &doc);
        ret = GW_OK;
    }
    free(app);
    return ret;
}

int GWSelectDoc2(unsigned char *docId, unsigned char *flags)
{
    const char *answer = getenv("GW_SELECT");
    Doc doc;
    if (answer == NULL || *answer == 0) {
        return GW_E_CANCEL;
    }
    if (strcmp(answer, "appselect") == 0) {
        return GW_E_APPSELECT;
    }
    if (!load(&doc, atoi(answer))) {
        return GW_E_DOCID;
    }
    put_id(docId, &doc);
    put_string(flags, strstr(answer, "view") != NULL ? "GW_VIEWMODE" : "GW_MODIFYMODE");
    return GW_OK;
}

/* The document's local file, made empty for a new document. In modify mode it is locked until
   GWCloseDoc; in view mode it is read-only and not locked. */
int GWOpenDoc(unsigned int flags, const unsigned char *docId, unsigned char *docLocation)
{
    char path[1024];
    FILE *file;
    Doc doc;
    if (!load_id(&doc, docId)) {
        return GW_E_DOCID;
    }
    doc_path(path, &doc, ".lock");
    if (!(flags & GW_VIEWMODE)) {
        if (access(path, F_OK) == 0) {
            return GW_E_INUSE;
        }
        fclose(fopen(path, "w"));
    }
    doc_path(path, &doc, doc.ext);
    if (access(path, F_OK) != 0 && (file = fopen(path, "w")) != NULL) {
        fclose(file);
    }
    chmod(path, (flags & GW_VIEWMODE) ? 0444 : 0644);
    put_string(docLocation, path);
    return GW_OK;
}

int GWGetDocInfo(const unsigned char *docId, int item, unsigned char *data, int dataLen)
{
    char text[512];
    Doc doc;
    if (!load_id(&doc, docId)) {
        return GW_E_DOCID;
    }
    if (item == GW_NAME) {
        snprintf(text, sizeof text, "%s", doc.title);
    } else if (item == GW_TITLETEXT) {
        snprintf(text, sizeof text, "%d: %s (version %d)", doc.number, doc.title, doc.version);
    } else {
        return GW_E_ITEM;
    }
    if (dataLen > 0 && (int)strlen(text) >= dataLen) {
        text[dataLen - 1] = 0;
    }
    put_string(data, text);
    return GW_OK;
}

/* Records the document's file as a new version. */
int GWSaveDoc(const unsigned char *docId, unsigned char *newDocId)
{
    char from[1024], to[1024], suffix[32];
    char buffer[8192];
    size_t count;
    FILE *in, *out;
    Doc doc;
    if (!load_id(&doc, docId)) {
        return GW_E_DOCID;
    }
    doc.version++;
    doc_path(from, &doc, doc.ext);
    snprintf(suffix, sizeof suffix, ".v%d%s", doc.version, doc.ext);
    doc_path(to, &doc, suffix);
    in = fopen(from, "rb");
    out = fopen(to, "wb");
    while (in != NULL && out != NULL && (count = fread(buffer, 1, sizeof buffer, in)) > 0) {
        fwrite(buffer, 1, count, out);
    }
    if (in != NULL) {
        fclose(in);
    }
    if (out != NULL) {
        fclose(out);
    }
    save(&doc);
    put_id(newDocId, &doc);
    return GW_OK;
}

int GWCloseDoc(const unsigned char *docId, unsigned int activeTime, unsigned int pagesPrinted)
{
    char path[1024];
    Doc doc;
    if (!load_id(&doc, docId)) {
        return GW_E_DOCID;
    }
    doc_path(path, &doc, ".lock");
    unlink(path);
    doc_path(path, &doc, doc.ext);
    chmod(path, 0644);
    return GW_OK;
}

int GWNewDoc(unsigned char *docId, unsigned int flags, const unsigned char *appStr)
{
    Doc doc;
    int ret = create(&doc, "Untitled", ".xlsx");
    if (ret == GW_OK) {
        put_id(docId, &doc);
    }
    return ret;
}

static int save_as(const unsigned char *docId, unsigned char *newDocId, const char *ext)
{
    const char *title = getenv("GW_SAVEAS_TITLE");
    Doc source, doc;
    int ret;
    if (title == NULL || *title == 0) {
        return GW_E_CANCEL;
    }
    if (strcmp(title, "appselect") == 0) {
        return GW_E_APPSELECT;
    }
    if (ext == NULL) {
        ext = load_id(&source, docId) ? source.ext : ".xlsx";
    }
    ret = create(&doc, title, ext);
    if (ret == GW_OK) {
        put_id(newDocId, &doc);
    }
    return ret;
}

int GWSaveAs(const unsigned char *docId, unsigned char *newDocId, const unsigned char *appStr)
{
    return save_as(docId, newDocId, NULL);
}

int GWSaveAsExt(const unsigned char *docId, unsigned char *newDocId, const unsigned char *appStr, const unsigned char *fileFmtStr)
{
    char *ext = arg_string(fileFmtStr, 0);
    int ret = save_as(docId, newDocId, ext);
    free(ext);
    return ret;
}

static const char *const LanguageStrings[] = {
    "Save", "Save As", "Open", "Open...", "Close", "Exit", "Do you want to save the changes you made to '",
    "^o", "^{F12}", "^s", "+{F12}", "{F12}", "^w", "%{F4}", "&File"
};

int GWGetLanguageString(int stringNumber, unsigned char *stringBuffer, int stringSize)
{
    if (stringNumber < 20 || stringNumber > 34) {
        return -1;
    }
    put_string(stringBuffer, LanguageStrings[stringNumber - 20]);
    return (int)strlen(LanguageStrings[stringNumber - 20]);
}

int IsIntegrationOn(void)
{
    const char *state = getenv("GW_INTEGRATION");
    return state == NULL || strcasecmp(state, "OFF") != 0;
}

int GetGroupWiseDirectory(unsigned char *directory, unsigned int bufSize)
{
    char path[1024];
    snprintf(path, sizeof path, "%s\\", getenv("GW_CLIENT_DIR") != NULL ? getenv("GW_CLIENT_DIR") : ".");
    put_string(directory, path);
    return GW_OK;
}
