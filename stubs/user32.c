/* Stand-in for the Windows user32 DLL on Mono under X: FindWindowA, GetWindowRect,
 * GetWindowLongA, SetWindowLongA and SetParent, which Class1.vb declares. A window handle is
 * an X window id. Windows' window styles have no X counterpart, so GetWindowLongA and
 * SetWindowLongA keep a value per window and index. */
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

typedef struct { int left, top, right, bottom; } RECT;

static Display *display(void) {
    static Display *d;
    if (!d) d = XOpenDisplay(NULL);
    return d;
}

static int matches(Display *d, Window w, const char *cls, const char *title) {
    XTextProperty tp;
    XClassHint hint;
    int ok = 1;
    if (title) {
        ok = 0;
        if (XGetWMName(d, w, &tp) && tp.value) {
            ok = strcmp((char *)tp.value, title) == 0;
            XFree(tp.value);
        }
        if (!ok) {
            Atom net = XInternAtom(d, "_NET_WM_NAME", False), type;
            int format; unsigned long n, rest; unsigned char *v = NULL;
            if (XGetWindowProperty(d, w, net, 0, 1024, False, AnyPropertyType, &type, &format,
                                   &n, &rest, &v) == Success && v) {
                ok = strcmp((char *)v, title) == 0;
                XFree(v);
            }
        }
    }
    if (ok && cls) {
        ok = 0;
        if (XGetClassHint(d, w, &hint)) {
            ok = strcasecmp(hint.res_class, cls) == 0 || strcasecmp(hint.res_name, cls) == 0;
            XFree(hint.res_name); XFree(hint.res_class);
        }
    }
    return ok;
}

static Window search(Display *d, Window w, const char *cls, const char *title) {
    Window root, parent, *kids, found = 0;
    unsigned n, i;
    if (w != DefaultRootWindow(d) && matches(d, w, cls, title)) return w;
    if (!XQueryTree(d, w, &root, &parent, &kids, &n)) return 0;
    for (i = 0; i < n && !found; i++) found = search(d, kids[i], cls, title);
    if (kids) XFree(kids);
    return found;
}

int FindWindowA(const char *cls, const char *title) {
    Display *d = display();
    return d ? (int)search(d, DefaultRootWindow(d), cls, title) : 0;
}

int GetWindowRect(int hwnd, RECT *r) {
    Display *d = display();
    XWindowAttributes a;
    Window child;
    if (!d || !XGetWindowAttributes(d, (Window)hwnd, &a)) return 0;
    XTranslateCoordinates(d, (Window)hwnd, DefaultRootWindow(d), 0, 0, &r->left, &r->top, &child);
    r->right = r->left + a.width;
    r->bottom = r->top + a.height;
    return 1;
}

static struct { int hwnd, index, value; } longs[256];
static int nlongs;

static int *slot(int hwnd, int index) {
    int i;
    for (i = 0; i < nlongs; i++)
        if (longs[i].hwnd == hwnd && longs[i].index == index) return &longs[i].value;
    if (nlongs == 256) return NULL;
    longs[nlongs].hwnd = hwnd; longs[nlongs].index = index;
    return &longs[nlongs++].value;
}

int GetWindowLongA(int hwnd, int index) {
    int *v = slot(hwnd, index);
    return v ? *v : 0;
}

int SetWindowLongA(int hwnd, int index, int value) {
    int *v = slot(hwnd, index), old = v ? *v : 0;
    if (v) *v = value;
    return old;
}

/* Moves the child's top-level X window (the one whose parent is the root, which holds the
 * form's client window) into the new parent at its top-left corner. Returns the old parent. */
int SetParent(int child, int parent) {
    Display *d = display();
    Window w = (Window)child, root, up, *kids;
    unsigned n;
    if (!d) return 0;
    for (;;) {
        if (!XQueryTree(d, w, &root, &up, &kids, &n)) return 0;
        if (kids) XFree(kids);
        if (up == root) break;
        w = up;
    }
    XReparentWindow(d, w, (Window)parent, 0, 0);
    XSync(d, False);
    return (int)up;
}
