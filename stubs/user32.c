/* Stand-in for Windows' user32.dll, served by the X server on $DISPLAY: the top-level windows are
   the root window's children, a window's title is its WM_NAME, its class its WM_CLASS, visible
   means mapped. Only the entry points that the program calls are here.
   Built with: gcc -shared -fPIC -o libuser32.so user32.c -lX11 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <string.h>

typedef int (*WNDENUMPROC)(void *hwnd, void *lparam);
static XErrorHandler previous;

static int ignore_error(Display *d, XErrorEvent *e) { return 0; }

/* Opens the display once; a window that vanishes between calls gives an X error, which is ignored
   until done() so that it does not end the process. */
static Display *begin(void)
{
    static Display *d;
    if (!d) d = XOpenDisplay(NULL);
    if (d) previous = XSetErrorHandler(ignore_error);
    return d;
}

static void done(Display *d)
{
    XSync(d, False);
    XSetErrorHandler(previous);
}

static int copy(char *buf, int max, const char *text)
{
    if (max <= 0) return 0;
    strncpy(buf, text ? text : "", max - 1);
    buf[max - 1] = 0;
    return strlen(buf);
}

int EnumWindows(WNDENUMPROC proc, void *lparam)
{
    Display *d = begin();
    Window root, parent, *children = NULL;
    unsigned int n = 0, i;
    if (!d) return 0;
    XQueryTree(d, DefaultRootWindow(d), &root, &parent, &children, &n);
    done(d);
    for (i = 0; i < n && proc((void *)children[i], lparam); i++);
    if (children) XFree(children);
    return 1;
}

int GetWindowTextA(void *hwnd, char *buf, int max)
{
    Display *d = begin();
    char *name = NULL;
    int len;
    if (!d) return copy(buf, max, NULL);
    XFetchName(d, (Window)hwnd, &name);
    done(d);
    len = copy(buf, max, name);
    if (name) XFree(name);
    return len;
}

int GetClassNameA(void *hwnd, char *buf, int max)
{
    Display *d = begin();
    XClassHint hint = { NULL, NULL };
    int len;
    if (!d) return copy(buf, max, NULL);
    XGetClassHint(d, (Window)hwnd, &hint);
    done(d);
    len = copy(buf, max, hint.res_class);
    if (hint.res_name) XFree(hint.res_name);
    if (hint.res_class) XFree(hint.res_class);
    return len;
}

int IsWindowVisible(void *hwnd)
{
    Display *d = begin();
    XWindowAttributes a;
    int mapped;
    if (!d) return 0;
    mapped = XGetWindowAttributes(d, (Window)hwnd, &a) && a.map_state != IsUnmapped;
    done(d);
    return mapped;
}

/* 0 (SW_HIDE) unmaps the window; any other command maps and raises it. Returns whether it was
   visible before, as Windows does. */
int ShowWindow(void *hwnd, int cmd)
{
    int was = IsWindowVisible(hwnd);
    Display *d = begin();
    if (!d) return 0;
    if (cmd == 0) XUnmapWindow(d, (Window)hwnd);
    else XMapRaised(d, (Window)hwnd);
    done(d);
    return was;
}
