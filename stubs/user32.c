/*
 * Stand-in for the Windows USER32 functions that modDeclarations.vb declares, built into
 * libUSER32.so (found through LD_LIBRARY_PATH). It works on the X11 display in $DISPLAY:
 * FindWindowA finds a top-level window whose name (WM_NAME) is the given title, and
 * GetWindowThreadProcessId reads that window's _NET_WM_PID.
 */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <string.h>

static Display *dpy;

static int ignore_error(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

static Display *display(void)
{
    if (!dpy)
        dpy = XOpenDisplay(NULL);
    return dpy;
}

/* The window itself, or below it up to depth levels (a window manager's frames). */
static Window find(Display *d, Window w, const char *title, int depth)
{
    char *name = NULL;
    Window root, parent, *kids = NULL, found = 0;
    XWindowAttributes attrs;
    unsigned int n = 0, i;

    if (XFetchName(d, w, &name) && name) {
        int same = strcmp(name, title) == 0;
        XFree(name);
        if (same)
            return w;
    }
    /* Only a shown window's children are searched: a toolkit keeps the controls it hides under an
       unmapped top-level window of its own. */
    if (depth == 0 || (w != DefaultRootWindow(d) && (!XGetWindowAttributes(d, w, &attrs) || attrs.map_state == IsUnmapped))
        || !XQueryTree(d, w, &root, &parent, &kids, &n))
        return 0;
    for (i = 0; i < n && !found; i++)
        found = find(d, kids[i], title, depth - 1);
    if (kids)
        XFree(kids);
    return found;
}

int FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    Display *d = display();
    int (*old)(Display *, XErrorEvent *);
    Window w;

    (void)lpClassName;
    if (!d || !lpWindowName)
        return 0;
    old = XSetErrorHandler(ignore_error);
    w = find(d, DefaultRootWindow(d), lpWindowName, 2);
    XSync(d, False);
    XSetErrorHandler(old);
    return (int)w;
}

int GetWindowThreadProcessId(int hWnd, int *lpdwProcessId)
{
    Display *d = display();
    int (*old)(Display *, XErrorEvent *);
    Atom type;
    int format, pid = 0;
    unsigned long count, after;
    unsigned char *data = NULL;

    if (!d)
        return 0;
    old = XSetErrorHandler(ignore_error);
    if (XGetWindowProperty(d, (Window)(unsigned int)hWnd, XInternAtom(d, "_NET_WM_PID", False), 0, 1,
                           False, XA_CARDINAL, &type, &format, &count, &after, &data) == Success
        && data && count == 1)
        pid = (int)*(long *)data;
    if (data)
        XFree(data);
    XSync(d, False);
    XSetErrorHandler(old);
    if (lpdwProcessId)
        *lpdwProcessId = pid;
    return pid;
}
