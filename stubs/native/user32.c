/* Stand-in for the two members of Windows' user32 that Module1 declares, on X11 (Xlib).
 * Built as libuser32.so beside the exe, where Mono looks for Lib "user32".
 * Mono's Control.Handle on X11 is the control's X window id. */
#include <X11/Xlib.h>

typedef struct { int x, y; } POINTAPI;
typedef struct { int left, top, right, bottom; } RECT;

static Display *display(void)
{
    static Display *dpy;
    if (!dpy)
        dpy = XOpenDisplay(NULL);
    return dpy;
}

/* The pointer's position on the screen. */
int GetCursorPos(POINTAPI *point)
{
    Display *dpy = display();
    Window root, child;
    int rx, ry, wx, wy;
    unsigned int mask;

    if (!dpy || !XQueryPointer(dpy, DefaultRootWindow(dpy), &root, &child, &rx, &ry, &wx, &wy, &mask))
        return 0;
    point->x = rx;
    point->y = ry;
    return 1;
}

/* The screen rectangle of the X window hwnd. */
int GetWindowRect(int hwnd, RECT *rect)
{
    Display *dpy = display();
    XWindowAttributes attr;
    Window child;
    int x, y;

    if (!dpy || !XGetWindowAttributes(dpy, (Window)(unsigned int)hwnd, &attr))
        return 0;
    XTranslateCoordinates(dpy, (Window)(unsigned int)hwnd, attr.root, 0, 0, &x, &y, &child);
    rect->left = x;
    rect->top = y;
    rect->right = x + attr.width;
    rect->bottom = y + attr.height;
    return 1;
}
