/*
 * Stand-in for the Logiball navigator's interface library LBInterface.dll and the navigator behind it
 * (LOGIBALL Business Navigator), which cannot be had. It holds the entry points that 004_ObnoNix's
 * LBInterface.InterfaceManagerClient calls. Built with gcc into a file named exactly LBInterface.dll.
 *
 * The navigator is this library itself: LBI_LaunchNavigator starts it, LBI_Connect connects to it (the
 * first connect answers LBI_OK and confirms with LBM_INTERFACE_STARTED through the callback, later ones
 * answer LBI_CONNECTED), LBI_Disconnect ends the connection (LBM_INTERFACE_ENDED). Everything it is sent
 * is appended to LBNavigator.txt beside the library, one line each:
 *   LAUNCH | CONNECT | DISCONNECT
 *   NAVIGATETON <projection> <emergency 0|1> <startGuidance 0|1> <attributes a,b,..> <count>
 *   STATION <x> <y>                   (count lines, the stations as sent: WGS84 in 1e-6 degrees)
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <string.h>

#define LBI_ERROR_NOT_CONNECTED (-5)
#define LBI_ERROR_LAUNCH_NAVIGATOR (-3)
#define LBI_OK 1
#define LBI_CONNECTED 2
#define LBM_INTERFACE_STARTED 1001
#define LBM_INTERFACE_ENDED 1002

typedef void (*LBI_DataCallback)(int message, void *data);

static LBI_DataCallback callback;
static int launched, connected;

static FILE *record(void) {
    Dl_info info;
    char path[4096];
    if (!dladdr((void *)record, &info) || !info.dli_fname) return NULL;
    snprintf(path, sizeof path, "%s", info.dli_fname);
    char *slash = strrchr(path, '/');
    size_t dir = slash ? (size_t)(slash + 1 - path) : 0;
    snprintf(path + dir, sizeof path - dir, "LBNavigator.txt");
    return fopen(path, "a");
}

static void note(const char *line) {
    FILE *f = record();
    if (f) { fprintf(f, "%s\n", line); fclose(f); }
}

int LBI_Init(LBI_DataCallback cb) { callback = cb; return LBI_OK; }

int LBI_LaunchNavigator(void) { launched = 1; note("LAUNCH"); return LBI_OK; }

int LBI_Connect(void) {
    if (!launched) return LBI_ERROR_NOT_CONNECTED;
    if (connected) return LBI_CONNECTED;
    connected = 1;
    note("CONNECT");
    if (callback) callback(LBM_INTERFACE_STARTED, NULL);
    return LBI_OK;
}

void LBI_Disconnect(void) {
    if (!connected) return;
    connected = 0;
    note("DISCONNECT");
    if (callback) callback(LBM_INTERFACE_ENDED, NULL);
}

int LBI_NavigateToN(const int *stations, int count, int projection, int emergency, int startGuidance,
                    const int *attributes, int attributeCount) {
    if (!connected) return LBI_ERROR_NOT_CONNECTED;
    FILE *f = record();
    if (!f) return LBI_ERROR_LAUNCH_NAVIGATOR;
    fprintf(f, "NAVIGATETON %d %d %d ", projection, emergency != 0, startGuidance != 0);
    for (int i = 0; i < attributeCount; i++) fprintf(f, i ? ",%d" : "%d", attributes[i]);
    fprintf(f, "%s %d\n", attributeCount ? "" : "-", count);
    for (int i = 0; i < count; i++) fprintf(f, "STATION %d %d\n", stations[2 * i], stations[2 * i + 1]);
    fclose(f);
    return LBI_OK;
}
