/*
 * Stand-in for the Windows user32.dll, built into libuser32.so: the calls that src/modAPI.vb
 * declares, with Windows' signatures, answered from the X server on $DISPLAY.
 * Each child of the root window is taken as the frame around its window, as a window manager
 * would draw it: GetParent stops below it, and a window with no title or class of its own gives
 * its frame's. A null handle is answered with 0 or an empty string and no X request.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <string.h>

typedef struct { int x, y; } POINT;
typedef struct { int left, top, right, bottom; } RECT;

#define HWND_TOPMOST ((Window)-1)

static Display *dpy;

static Display *display(void)
{
    if (!dpy)
        dpy = XOpenDisplay(NULL);
    return dpy;
}

static Window parent_of(Window w)
{
    Window root, parent = 0, *children = NULL;
    unsigned int n;
    if (XQueryTree(display(), w, &root, &parent, &children, &n) && children)
        XFree(children);
    return parent;
}

/* The child of the root that holds w: its frame. */
static Window frame_of(Window w)
{
    Window root = DefaultRootWindow(display()), parent;
    while ((parent = parent_of(w)) && parent != root)
        w = parent;
    return w;
}

static unsigned int pointer(int *x, int *y)
{
    Window root, child;
    int wx, wy;
    unsigned int mask = 0;
    XQueryPointer(display(), DefaultRootWindow(display()), &root, &child, x, y, &wx, &wy, &mask);
    return mask;
}

int GetCursorPos(POINT *pt)
{
    pointer(&pt->x, &pt->y);
    return 1;
}

/* The deepest mapped window at the point, or 0 over the bare root. */
Window WindowFromPoint(POINT pt)
{
    Window root = DefaultRootWindow(display()), w = root, child;
    int x, y;
    while (XTranslateCoordinates(dpy, root, w, pt.x, pt.y, &x, &y, &child) && child)
        w = child;
    return w == root ? 0 : w;
}

Window GetParent(Window hwnd)
{
    Window root, parent;
    if (!hwnd)
        return 0;
    root = DefaultRootWindow(display());
    parent = parent_of(hwnd);
    if (!parent || parent == root || parent_of(parent) == root)
        return 0;
    return parent;
}

/* Only the left button (VK_LBUTTON) is read; every other key reads as up. */
short GetAsyncKeyState(int vKey)
{
    int x, y;
    if (vKey == 1 && (pointer(&x, &y) & Button1Mask))
        return (short)0x8000;
    return 0;
}

static int copy(char *buf, int max, const char *s)
{
    int n = s ? (int)strlen(s) : 0;
    if (max <= 0)
        return 0;
    if (n >= max)
        n = max - 1;
    memcpy(buf, s ? s : "", n);
    buf[n] = 0;
    return n;
}

int GetWindowText(Window hwnd, char *buf, int max)
{
    char *name = NULL;
    int n;
    if (hwnd && !XFetchName(display(), hwnd, &name))
        XFetchName(dpy, frame_of(hwnd), &name);
    n = copy(buf, max, name);
    if (name)
        XFree(name);
    return n;
}

int GetClassName(Window hwnd, char *buf, int max)
{
    XClassHint hint = { NULL, NULL };
    int n;
    if (hwnd && !XGetClassHint(display(), hwnd, &hint))
        XGetClassHint(dpy, frame_of(hwnd), &hint);
    n = copy(buf, max, hint.res_class);
    if (hint.res_name)
        XFree(hint.res_name);
    if (hint.res_class)
        XFree(hint.res_class);
    return n;
}

int GetWindowRect(Window hwnd, RECT *r)
{
    XWindowAttributes a;
    Window child;
    if (!hwnd || !XGetWindowAttributes(display(), hwnd, &a))
        return 0;
    XTranslateCoordinates(dpy, hwnd, a.root, 0, 0, &r->left, &r->top, &child);
    r->right = r->left + a.width;
    r->bottom = r->top + a.height;
    return 1;
}

/* Only the z-order is kept: topmost raises the window's frame. */
int SetWindowPos(Window hwnd, Window after, int x, int y, int cx, int cy, unsigned int flags)
{
    if (!hwnd)
        return 0;
    if (after == HWND_TOPMOST) {
        XRaiseWindow(display(), frame_of(hwnd));
        XFlush(dpy);
    }
    return 1;
}
