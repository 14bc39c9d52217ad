/*
 * Stand-in for kDPoiDB.dll, the POI database library of the navigation SDK (LBSDK.LXPoiDB), which
 * cannot be had. It holds only the entry points that LBPoiImporter's Main reaches: LBPoiDB_OpenPoiMgr,
 * LBPoiDB_AddPoi and LBPoiDB_GeneratePoiFile. Built with gcc into a file named exactly kDPoiDB.dll.
 *
 * Calls come through P/Invoke with CharSet.Unicode: strings are NUL-terminated UTF-16, bool is 4 bytes,
 * enums are int32. Paths arrive in Windows form ("/home\Data"); '\' is read as '/'.
 *
 * Categories: the manager knows every category that has a name. Main never adds categories
 * (LBPoiDB_AddCategory is not called) and the user POI file it writes carries its own category names,
 * so each named category of the input is a user category; a POI with an empty category name gives
 * LBPOIDB_CATEGORY_NOT_FOUND (-17).
 *
 * The .lpd file (a plain text stand-in for the SDK's binary user POI file), UTF-8, one line each:
 *   LPD 1
 *   TYPE <type>                        (0 standard, 1 user, 2 action)
 *   PROJECTION <LAMBERT|MERCATOR>      (the coordinates below are in it, see kDGeoDB.c)
 *   SHORTCUT <shortCut>
 *   COUNT <n>
 * then n lines, one per POI in the order added, fields separated by a tab:
 *   X Y ENTRY_X ENTRY_Y ANGLE_FROM ANGLE_TO CATEGORY NAME LABEL ACTION_TEXT TEL1 TEL2 USER_DATA
 * In the text fields '\' is written "\\", a tab "\t", a line feed "\n" and a carriage return "\r".
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define LBPOIDB_OK 0
#define LBPOIDB_INVALID_HANDLE (-1)
#define LBPOIDB_ERROR (-4)
#define LBPOIDB_GENERATOR_DESTINATION_FILE_NAME_IS_EMPTY (-7)
#define LBPOIDB_GENERATOR_NO_POI_ADDED (-9)
#define LBPOIDB_CATEGORY_NOT_FOUND (-17)

typedef uint16_t wchar16;

typedef struct { int32_t X, Y; } Point;

/* LBSDK.LBPoi (wndLBSDK.cs), sequential layout */
typedef struct {
    Point point, entryPoint;
    int16_t angleFrom, angleTo, reserved, timeRestrictionCount;
    int32_t distance;
    wchar16 *name, *label, *categoryName, *userData, *zip, *city, *suburb, *street, *number,
            *tel1, *tel2, *email;
    void *timeRestrictions;
    wchar16 *actionText;
} LBPoi;

/* a POI as the manager keeps it: the text fields copied to UTF-8 */
typedef struct {
    Point point, entryPoint;
    int angleFrom, angleTo;
    char *categoryName, *name, *label, *actionText, *tel1, *tel2, *userData;
} Poi;

typedef struct {
    char *dataPath, *userDataPath;
    Poi *pois;
    int count, capacity;
} PoiMgr;

/* UTF-16 to a new UTF-8 string; NULL gives "" */
static char *utf8(const wchar16 *s)
{
    size_t n = 0, i = 0;
    if (s) while (s[n]) n++;
    char *r = malloc(n * 3 + 1), *p = r;
    while (i < n) {
        uint32_t c = s[i++];
        if (c >= 0xD800 && c < 0xDC00 && i < n && s[i] >= 0xDC00 && s[i] < 0xE000)
            c = 0x10000 + ((c - 0xD800) << 10) + (s[i++] - 0xDC00);
        if (c < 0x80) *p++ = (char)c;
        else if (c < 0x800) { *p++ = 0xC0 | c >> 6; *p++ = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { *p++ = 0xE0 | c >> 12; *p++ = 0x80 | (c >> 6 & 0x3F); *p++ = 0x80 | (c & 0x3F); }
        else { *p++ = 0xF0 | c >> 18; *p++ = 0x80 | (c >> 12 & 0x3F); *p++ = 0x80 | (c >> 6 & 0x3F); *p++ = 0x80 | (c & 0x3F); }
    }
    *p = 0;
    return r;
}

static char *path(const wchar16 *s)
{
    char *r = utf8(s), *p;
    for (p = r; *p; p++) if (*p == '\\') *p = '/';
    return r;
}

static int isDir(const char *p)
{
    struct stat st;
    return stat(p, &st) == 0 && S_ISDIR(st.st_mode);
}

void *LBPoiDB_OpenPoiMgr(const wchar16 *dataPath, const wchar16 *userDataPath, int32_t loadUserPOI)
{
    (void)loadUserPOI; /* the POIs already in UserData play no part in writing a new file */
    PoiMgr *m = calloc(1, sizeof(PoiMgr));
    m->dataPath = path(dataPath);
    m->userDataPath = path(userDataPath);
    if (!isDir(m->dataPath) || !isDir(m->userDataPath)) {
        free(m->dataPath); free(m->userDataPath); free(m);
        return (void *)(intptr_t)-1;
    }
    return m;
}

int32_t LBPoiDB_AddPoi(PoiMgr *m, const LBPoi *poi)
{
    if (!m || m == (void *)(intptr_t)-1) return LBPOIDB_INVALID_HANDLE;
    if (!poi) return LBPOIDB_ERROR;
    if (!poi->categoryName || !poi->categoryName[0]) return LBPOIDB_CATEGORY_NOT_FOUND;
    if (m->count == m->capacity) {
        m->capacity = m->capacity ? m->capacity * 2 : 64;
        m->pois = realloc(m->pois, m->capacity * sizeof(Poi));
    }
    Poi *p = &m->pois[m->count++];
    p->point = poi->point;
    p->entryPoint = poi->entryPoint;
    p->angleFrom = poi->angleFrom;
    p->angleTo = poi->angleTo;
    p->categoryName = utf8(poi->categoryName);
    p->name = utf8(poi->name);
    p->label = utf8(poi->label);
    p->actionText = utf8(poi->actionText);
    p->tel1 = utf8(poi->tel1);
    p->tel2 = utf8(poi->tel2);
    p->userData = utf8(poi->userData);
    return LBPOIDB_OK;
}

static void field(FILE *f, const char *s)
{
    fputc('\t', f);
    for (; *s; s++) {
        switch (*s) {
        case '\\': fputs("\\\\", f); break;
        case '\t': fputs("\\t", f); break;
        case '\n': fputs("\\n", f); break;
        case '\r': fputs("\\r", f); break;
        default: fputc(*s, f);
        }
    }
}

/* The file is <userDataPath>/<poiFile> with its extension, if any, replaced by .lpd: the path the
   caller checks with Path.ChangeExtension before it asks for the file (-noOverwrite). */
int32_t LBPoiDB_GeneratePoiFile(PoiMgr *m, const wchar16 *poiFile, int32_t type, const wchar16 *shortCut,
                                int32_t projection)
{
    if (!m || m == (void *)(intptr_t)-1) return LBPOIDB_INVALID_HANDLE;
    if (!poiFile || !poiFile[0]) return LBPOIDB_GENERATOR_DESTINATION_FILE_NAME_IS_EMPTY;
    if (m->count == 0) return LBPOIDB_GENERATOR_NO_POI_ADDED;

    char *name = path(poiFile), *sc = utf8(shortCut);
    char *file = malloc(strlen(m->userDataPath) + strlen(name) + 6);
    sprintf(file, "%s/%s", m->userDataPath, name);
    char *dot = strrchr(file, '.'), *slash = strrchr(file, '/');
    if (dot && dot > slash) *dot = 0;
    strcat(file, ".lpd");

    FILE *f = fopen(file, "w");
    free(name); free(file);
    if (!f) { free(sc); return LBPOIDB_ERROR; }
    fprintf(f, "LPD 1\nTYPE %d\nPROJECTION %s\nSHORTCUT %s\nCOUNT %d\n", type,
            projection == 0 ? "LAMBERT" : "MERCATOR", sc, m->count);
    free(sc);
    for (int i = 0; i < m->count; i++) {
        Poi *p = &m->pois[i];
        fprintf(f, "%d\t%d\t%d\t%d\t%d\t%d", p->point.X, p->point.Y, p->entryPoint.X, p->entryPoint.Y,
                p->angleFrom, p->angleTo);
        field(f, p->categoryName); field(f, p->name); field(f, p->label); field(f, p->actionText);
        field(f, p->tel1); field(f, p->tel2); field(f, p->userData);
        fputc('\n', f);
    }
    return fclose(f) == 0 ? LBPOIDB_OK : LBPOIDB_ERROR;
}
