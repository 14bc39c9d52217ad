/*
 * Stand-in for the Win32 calls with which 004_ObnoNix's F_TransDoc takes a photo (user32 GetDC/ReleaseDC,
 * gdi32 CreateCompatibleDC/CreateCompatibleBitmap/SelectObject/BitBlt, avicap32 capGetDriverDescriptionA),
 * which Linux lacks. Built with gcc into user32.dll, gdi32.dll and avicap32.dll beside the program (one source;
 * each file has its own statics, so all state travels in the handles). Mono maps gdi32 to libgdiplus: the
 * program's config (ObnoNix.exe.config) maps "i:gdi32.dll" to this gdi32.dll instead.
 *
 * A window handle is the X11 window of Mono's WinForms; GetDC gives a device context on it, BitBlt reads its
 * pixels (with those of its child windows, e.g. the camera stand-in's preview) with XGetImage. A bitmap is a
 * libgdiplus bitmap (GpBitmap) over pixels held here, which Mono's Image.FromHbitmap copies.
 * avicap32: one capture driver, the camera stand-in of stubs/DirectShowLib.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <dlfcn.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef struct Bmp { void *gp; uint32_t *px; int w, h; struct Bmp *next; } Bmp;
typedef struct { Display *dpy; Window win; Bmp *bmp; } DC;

static Display *dpy;
static Bmp *bitmaps;

static int ignore_error(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

void *GetDC(unsigned long hwnd) {
    DC *dc = calloc(1, sizeof(DC));
    if (!dpy) dpy = XOpenDisplay(NULL);
    dc->dpy = dpy;
    dc->win = hwnd;
    return dc;
}

void *ReleaseDC(unsigned long hwnd, DC *dc) { (void)hwnd; free(dc); return (void *)1; }

void *CreateCompatibleDC(DC *src) { (void)src; return calloc(1, sizeof(DC)); }

void *CreateCompatibleBitmap(DC *dc, int w, int h) {
    static int (*create)(int, int, int, int, void *, void **);
    (void)dc;
    if (!create) {
        void *lib = dlopen("libgdiplus.so.0", RTLD_LAZY);
        if (lib) create = (int (*)(int, int, int, int, void *, void **))dlsym(lib, "GdipCreateBitmapFromScan0");
    }
    if (!create || w <= 0 || h <= 0) return NULL;
    Bmp *b = calloc(1, sizeof(Bmp));
    b->w = w; b->h = h; b->px = calloc((size_t)w * h, 4);
    if (create(w, h, w * 4, 0x26200A /* PixelFormat32bppARGB */, b->px, &b->gp) != 0) { free(b->px); free(b); return NULL; }
    b->next = bitmaps; bitmaps = b;
    return b->gp;
}

void *SelectObject(DC *dc, void *obj) {
    void *old = dc->bmp ? dc->bmp->gp : NULL;
    Bmp *b = bitmaps;
    while (b && b->gp != obj) b = b->next;
    dc->bmp = b;
    return old;
}

static int shift_of(unsigned long m) { int s = 0; while (m && !(m & 1)) { m >>= 1; s++; } return s; }
static unsigned channel(unsigned long p, unsigned long m) {
    unsigned long max = m >> shift_of(m);
    return max ? (unsigned)(((p & m) >> shift_of(m)) * 255 / max) : 0;
}

/* Copies w x h pixels at (sx, sy) of the source window to (x, y) of the bitmap selected into dest. */
int BitBlt(DC *dest, int x, int y, int w, int h, DC *src, int sx, int sy, int rop) {
    (void)rop;
    Bmp *b = dest->bmp;
    if (!b || !src || !src->dpy || !src->win) return 0;
    Display *dpy = src->dpy;
    int (*old)(Display *, XErrorEvent *) = XSetErrorHandler(ignore_error);
    XWindowAttributes wa;
    XImage *img = NULL;
    if (XGetWindowAttributes(dpy, src->win, &wa) && wa.map_state == IsViewable) {
        int rx, ry; Window child;
        XTranslateCoordinates(dpy, src->win, wa.root, 0, 0, &rx, &ry, &child);
        XWindowAttributes ra;
        XGetWindowAttributes(dpy, wa.root, &ra);
        /* only the part of the window that is on the screen can be read */
        if (w > wa.width - sx) w = wa.width - sx;
        if (h > wa.height - sy) h = wa.height - sy;
        if (w > ra.width - rx - sx) w = ra.width - rx - sx;
        if (h > ra.height - ry - sy) h = ra.height - ry - sy;
        if (w > b->w - x) w = b->w - x;
        if (h > b->h - y) h = b->h - y;
        if (w > 0 && h > 0) img = XGetImage(dpy, src->win, sx, sy, w, h, AllPlanes, ZPixmap);
    }
    XSync(dpy, False);
    XSetErrorHandler(old);
    if (!img) return 0;
    for (int j = 0; j < h; j++)
        for (int i = 0; i < w; i++) {
            unsigned long p = XGetPixel(img, i, j);
            b->px[(y + j) * b->w + x + i] = 0xFF000000u | channel(p, img->red_mask) << 16 | channel(p, img->green_mask) << 8 | channel(p, img->blue_mask);
        }
    XDestroyImage(img);
    return 1;
}

int capGetDriverDescriptionA(short index, char *name, int cbName, char *ver, int cbVer) {
    if (index != 0) return 0;
    if (name && cbName > 0) { strncpy(name, "Stand-in Camera", cbName - 1); name[cbName - 1] = 0; }
    if (ver && cbVer > 0) { strncpy(ver, "1.0", cbVer - 1); ver[cbVer - 1] = 0; }
    return 1;
}
