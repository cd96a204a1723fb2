/* Stand-in for the five calls of Windows' user32.dll that the Taskbar library reaches
 * (FindWindowA, FindWindowExA, ShowWindow, UpdateWindow, GetClientRect), done on X11 windows.
 * Mono loads it for "user32" as libuser32.so. A handle is an X window id, a window's class name
 * is its WM_CLASS class, and parent 0 stands for the top-level windows. A handle of 0 finds
 * nothing and does nothing. */
#include <string.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

typedef struct { int left, top, right, bottom; } RECT;

static Display *display(void)
{
    static Display *d;
    if (!d)
        d = XOpenDisplay(NULL);
    return d;
}

static int matches(Display *d, Window w, const char *cls, const char *name)
{
    int ok = 1;
    if (cls) {
        XClassHint hint = { NULL, NULL };
        ok = XGetClassHint(d, w, &hint) && strcmp(hint.res_class, cls) == 0;
        if (hint.res_name) XFree(hint.res_name);
        if (hint.res_class) XFree(hint.res_class);
    }
    if (ok && name) {
        char *title = NULL;
        ok = XFetchName(d, w, &title) && strcmp(title, name) == 0;
        if (title) XFree(title);
    }
    return ok;
}

int FindWindowExA(int parent, int childAfter, const char *cls, const char *name)
{
    Display *d = display();
    Window root, up, *children = NULL;
    unsigned int count, i;
    int found = 0, started = childAfter == 0;
    if (!d || !XQueryTree(d, parent ? (Window)parent : DefaultRootWindow(d), &root, &up, &children, &count))
        return 0;
    for (i = 0; i < count && !found; i++) {
        if (started && matches(d, children[i], cls, name))
            found = (int)children[i];
        if ((int)children[i] == childAfter)
            started = 1;
    }
    if (children) XFree(children);
    return found;
}

int FindWindowA(const char *cls, const char *name)
{
    return FindWindowExA(0, 0, cls, name);
}

/* 0 unmaps the window, any other command maps it; returns whether it was mapped before. */
int ShowWindow(int hwnd, int cmdShow)
{
    Display *d = display();
    XWindowAttributes a;
    if (!d || !hwnd || !XGetWindowAttributes(d, hwnd, &a))
        return 0;
    if (cmdShow == 0)
        XUnmapWindow(d, hwnd);
    else
        XMapWindow(d, hwnd);
    XSync(d, False);
    return a.map_state != IsUnmapped;
}

int UpdateWindow(int hwnd)
{
    Display *d = display();
    if (!d || !hwnd)
        return 0;
    XFlush(d);
    return 1;
}

int GetClientRect(int hwnd, RECT *rect)
{
    Display *d = display();
    XWindowAttributes a;
    if (!d || !hwnd || !XGetWindowAttributes(d, hwnd, &a))
        return 0;
    rect->left = rect->top = 0;
    rect->right = a.width;
    rect->bottom = a.height;
    return 1;
}
