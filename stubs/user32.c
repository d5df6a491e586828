/* Stand-in for the two user32 functions the map click calls (libuser32.so, found by Mono for
 * Lib "user32" beside the exe). It answers from the X server: GetCursorPos gives the pointer's
 * position on the screen, GetWindowRect the screen rectangle of the window whose handle it is
 * given (under Mono's X11 driver a control's Handle is its X window id). Each returns nonzero on
 * success and 0 on failure. */
#include <X11/Xlib.h>

typedef struct { int x, y; } POINTAPI;
typedef struct { int left, top, right, bottom; } RECT;

static Display *display(void)
{
    static Display *d;
    if (!d)
        d = XOpenDisplay(NULL);
    return d;
}

static int ignore_errors(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

int GetCursorPos(POINTAPI *point)
{
    Display *d = display();
    Window root, child;
    int x, y;
    unsigned int mask;
    if (!d || !XQueryPointer(d, DefaultRootWindow(d), &root, &child, &point->x, &point->y, &x, &y, &mask))
        return 0;
    return 1;
}

int GetWindowRect(int hwnd, RECT *rect)
{
    Display *d = display();
    XWindowAttributes a;
    Window child;
    int x, y, ok;
    if (!d)
        return 0;
    XSetErrorHandler(ignore_errors);
    ok = XGetWindowAttributes(d, (Window)(unsigned int)hwnd, &a)
         && XTranslateCoordinates(d, (Window)(unsigned int)hwnd, DefaultRootWindow(d), 0, 0, &x, &y, &child);
    if (!ok)
        return 0;
    rect->left = x;
    rect->top = y;
    rect->right = x + a.width;
    rect->bottom = y + a.height;
    return 1;
}
