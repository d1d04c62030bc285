/*
 * Stand-in for the Windows user32 functions that fenreMex's capture jobs call, for Mono on X11.
 * Mono finds this library as "user32" / "user32.dll" when it lies beside fenreMex.exe as
 * libuser32.so. Windows are X windows (the desktop is the root window), a device context is a
 * libgdiplus graphics object that Mono's gdi32 BitBlt (libgdiplus) copies from, and a cursor or
 * icon handle is a libgdiplus bitmap. BitBlt and DeleteObject are gdi32's; fenreMex.exe.config
 * sends those two calls here: libgdiplus has no DeleteObject, and its BitBlt leaves the target
 * set to overwrite, so the next drawing on it (the mouse cursor) wiped the copied pixels.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <unistd.h>
#include <X11/Xlib.h>
#include <X11/extensions/Xfixes.h>

#define CURSOR_SHOWING 1
#define PIXEL_FORMAT_32BPP_ARGB 0x26200A

typedef struct { int left, top, right, bottom; } RECT;
typedef struct { int cbSize, flags; void *hCursor; int x, y; } CURSORINFO;
typedef struct { int fIcon, xHotspot, yHotspot; void *hbmMask, *hbmColor; } ICONINFO;

int GdipCreateFromXDrawable_linux(Drawable drawable, Display *display, void **graphics);
int GdipDeleteGraphics(void *graphics);
int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, void *scan0, void **bitmap);
int GdipBitmapGetPixel(void *bitmap, int x, int y, unsigned int *argb);
int GdipBitmapSetPixel(void *bitmap, int x, int y, unsigned int argb);
int GdipGetImageWidth(void *image, unsigned int *width);
int GdipGetImageHeight(void *image, unsigned int *height);
int GdipCloneImage(void *image, void **clone);
int GdipDisposeImage(void *image);
void cairo_save(void *cairo);
void cairo_restore(void *cairo);

/* A libgdiplus graphics object (what a DC is here) starts with its backend, then its cairo_t. */
typedef struct { int backend; void *cairo; } GRAPHICS;

static Display *display;
static int x_failed;

static Display *open_display(void)
{
    if (!display)
        display = XOpenDisplay(NULL);
    return display;
}

/* A window that has gone away makes the call fail, not the program. */
static int on_x_error(Display *d, XErrorEvent *e)
{
    x_failed = 1;
    return 0;
}

static XErrorHandler trap_x_errors(void)
{
    x_failed = 0;
    return XSetErrorHandler(on_x_error);
}

static int untrap_x_errors(XErrorHandler previous)
{
    XSync(display, False);
    XSetErrorHandler(previous);
    return !x_failed;
}

/* The hotspots of the cursor bitmaps handed out, by handle. */
static struct { void *handle; int x, y; } hotspots[32];

static int find_hotspot(void *handle)
{
    for (int i = 0; i < 32; i++)
        if (hotspots[i].handle == handle)
            return i;
    return -1;
}

static void keep_hotspot(void *handle, int x, int y)
{
    int i = find_hotspot(NULL);
    if (i >= 0) {
        hotspots[i].handle = handle;
        hotspots[i].x = x;
        hotspots[i].y = y;
    }
}

static void forget_hotspot(void *handle)
{
    int i = find_hotspot(handle);
    if (i >= 0)
        hotspots[i].handle = NULL;
}

Window GetDesktopWindow(void)
{
    return open_display() ? DefaultRootWindow(display) : 0;
}

int GetWindowRect(Window window, RECT *rect)
{
    XWindowAttributes attributes;
    Window child;
    int x, y, ok;
    if (!open_display())
        return 0;
    XErrorHandler previous = trap_x_errors();
    ok = XGetWindowAttributes(display, window, &attributes)
        && XTranslateCoordinates(display, window, attributes.root, 0, 0, &x, &y, &child);
    if (!untrap_x_errors(previous) || !ok)
        return 0;
    rect->left = x;
    rect->top = y;
    rect->right = x + attributes.width;
    rect->bottom = y + attributes.height;
    return 1;
}

/* The parent window, or 0 for the desktop and for a top-level window: a child of the root, or a
 * window that a window manager has framed (it carries WM_STATE). */
Window GetParent(Window window)
{
    Window root = 0, parent = 0, *children = NULL;
    Atom type = None;
    int format;
    unsigned long count, left;
    unsigned char *state = NULL;
    unsigned int child_count;
    if (!open_display())
        return 0;
    XErrorHandler previous = trap_x_errors();
    XQueryTree(display, window, &root, &parent, &children, &child_count);
    if (children)
        XFree(children);
    XGetWindowProperty(display, window, XInternAtom(display, "WM_STATE", False), 0, 0, False,
                       AnyPropertyType, &type, &format, &count, &left, &state);
    if (state)
        XFree(state);
    if (!untrap_x_errors(previous) || parent == root || type != None)
        return 0;
    return parent;
}

/* The deepest visible window under a point on the screen. */
Window WindowFromPoint(int x, int y)
{
    Window root, window, child;
    int window_x, window_y;
    if (!open_display())
        return 0;
    root = window = DefaultRootWindow(display);
    while (XTranslateCoordinates(display, root, window, x, y, &window_x, &window_y, &child) && child)
        window = child;
    return window;
}

/*
 * Under a compositing manager the root window holds what it last painted: a window just hidden
 * is still there until it paints again. The screen is read once it has had the time to.
 */
static void wait_for_compositor(void)
{
    char selection[32];
    snprintf(selection, sizeof selection, "_NET_WM_CM_S%d", DefaultScreen(display));
    if (XGetSelectionOwner(display, XInternAtom(display, selection, False)) == None)
        return;
    XSync(display, False);
    usleep(100000);
}

void *GetWindowDC(Window window)
{
    void *graphics = NULL;
    if (!open_display())
        return NULL;
    if (window == DefaultRootWindow(display))
        wait_for_compositor();
    GdipCreateFromXDrawable_linux(window, display, &graphics);
    return graphics;
}

/* An X window has no frame of its own, so its client area is the whole window. */
void *GetDC(Window window)
{
    return GetWindowDC(window);
}

int GetClientRect(Window window, RECT *rect)
{
    if (!GetWindowRect(window, rect))
        return 0;
    rect->right -= rect->left;
    rect->bottom -= rect->top;
    rect->left = rect->top = 0;
    return 1;
}

int ReleaseDC(Window window, void *dc)
{
    return GdipDeleteGraphics(dc) == 0;
}

/* The cursor handle stays this library's, as on Windows; it changes when the X cursor does. */
static void *current_cursor;
static unsigned long current_cursor_serial;

int GetCursorInfo(CURSORINFO *info)
{
    int event_base, error_base;
    XFixesCursorImage *image;
    if (info->cbSize != sizeof(CURSORINFO) || !open_display()
        || !XFixesQueryExtension(display, &event_base, &error_base)
        || !(image = XFixesGetCursorImage(display)))
        return 0;
    if (!current_cursor || image->cursor_serial != current_cursor_serial) {
        void *bitmap = NULL;
        GdipCreateBitmapFromScan0(image->width, image->height, 0, PIXEL_FORMAT_32BPP_ARGB, NULL, &bitmap);
        for (int y = 0; y < image->height; y++)
            for (int x = 0; x < image->width; x++) {
                /* X gives premultiplied ARGB; GDI+ wants it straight. */
                unsigned int pixel = (unsigned int) image->pixels[y * image->width + x];
                unsigned int alpha = pixel >> 24, argb = pixel;
                if (alpha && alpha < 255)
                    argb = alpha << 24 | ((pixel >> 16 & 255) * 255 / alpha) << 16
                        | ((pixel >> 8 & 255) * 255 / alpha) << 8 | (pixel & 255) * 255 / alpha;
                GdipBitmapSetPixel(bitmap, x, y, argb);
            }
        if (current_cursor) {
            forget_hotspot(current_cursor);
            GdipDisposeImage(current_cursor);
        }
        current_cursor = bitmap;
        current_cursor_serial = image->cursor_serial;
        keep_hotspot(bitmap, image->xhot, image->yhot);
    }
    info->flags = CURSOR_SHOWING;
    info->hCursor = current_cursor;
    info->x = image->x;
    info->y = image->y;
    XFree(image);
    return 1;
}

void *CopyIcon(void *icon)
{
    void *copy = NULL;
    int i = find_hotspot(icon);
    if (GdipCloneImage(icon, &copy) != 0)
        return NULL;
    if (i >= 0)
        keep_hotspot(copy, hotspots[i].x, hotspots[i].y);
    return copy;
}

/* For a cursor from GetCursorInfo or CopyIcon: its hotspot, and a colour bitmap and a mask bitmap
 * (white where the cursor is transparent) for the caller. */
int GetIconInfo(void *icon, ICONINFO *info)
{
    unsigned int width, height, pixel;
    int i = find_hotspot(icon);
    if (i < 0 || GdipGetImageWidth(icon, &width) != 0 || GdipGetImageHeight(icon, &height) != 0)
        return 0;
    info->fIcon = 0;
    info->xHotspot = hotspots[i].x;
    info->yHotspot = hotspots[i].y;
    info->hbmColor = info->hbmMask = NULL;
    GdipCloneImage(icon, &info->hbmColor);
    GdipCreateBitmapFromScan0(width, height, 0, PIXEL_FORMAT_32BPP_ARGB, NULL, &info->hbmMask);
    for (unsigned int y = 0; y < height; y++)
        for (unsigned int x = 0; x < width; x++) {
            GdipBitmapGetPixel(icon, x, y, &pixel);
            GdipBitmapSetPixel(info->hbmMask, x, y, pixel >> 24 ? 0xFF000000 : 0xFFFFFFFF);
        }
    return 1;
}

int DestroyIcon(void *icon)
{
    forget_hotspot(icon);
    return GdipDisposeImage(icon) == 0;
}

int DeleteObject(void *bitmap)
{
    return GdipDisposeImage(bitmap) == 0;
}

/* libgdiplus's BitBlt, with the target's drawing state kept as it was, as on Windows. */
int BitBlt(GRAPHICS *target, int x, int y, int width, int height, GRAPHICS *source, int source_x, int source_y, unsigned int rop)
{
    static int (*libgdiplus_bitblt)(GRAPHICS *, int, int, int, int, GRAPHICS *, int, int, unsigned int);
    int copied;
    if (!libgdiplus_bitblt)
        libgdiplus_bitblt = dlsym(RTLD_NEXT, "BitBlt");
    cairo_save(target->cairo);
    copied = libgdiplus_bitblt(target, x, y, width, height, source, source_x, source_y, rop);
    cairo_restore(target->cairo);
    return copied;
}
