/* Stand-in for the Windows taskbar: an X program that creates the windows that the Taskbar
 * library looks up by class name, nested as its lookups say, each in a plain colour. It prints
 * a line when a part is shown or hidden, and runs until it is ended. */
#include <stdio.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

#define HEIGHT 40

static Display *d;

static Window part(Window parent, char *cls, int x, int y, int w, int h, unsigned long colour)
{
    XSetWindowAttributes a;
    XClassHint hint = { cls, cls };
    Window win;
    a.background_pixel = colour;
    a.override_redirect = True;
    a.event_mask = StructureNotifyMask;
    win = XCreateWindow(d, parent, x, y, w, h, 0, CopyFromParent, InputOutput, CopyFromParent,
                        CWBackPixel | CWOverrideRedirect | CWEventMask, &a);
    XSetClassHint(d, win, &hint);
    return win;
}

int main(void)
{
    Window root, bar, rebar, tray;
    int width, top;
    XEvent e;
    XClassHint hint;
    if (!(d = XOpenDisplay(NULL))) {
        fprintf(stderr, "taskbar: cannot open the display\n");
        return 1;
    }
    root = DefaultRootWindow(d);
    width = DisplayWidth(d, DefaultScreen(d));
    top = DisplayHeight(d, DefaultScreen(d)) - HEIGHT;
    bar = part(root, "Shell_TrayWnd", 0, top, width, HEIGHT, 0x203060);
    rebar = part(bar, "ReBarWindow32", 70, 4, width - 250, 32, 0x606060);
    part(rebar, "ToolbarWindow32", 4, 4, 100, 24, 0xc08020);
    part(rebar, "MSTaskSwWClass", 110, 4, width - 364, 24, 0x4060c0);
    tray = part(bar, "TrayNotifyWnd", width - 170, 4, 166, 32, 0x802080);
    part(tray, "TrayClockWClass", 96, 4, 66, 24, 0xe0e0a0);
    XMapSubwindows(d, rebar);
    XMapSubwindows(d, tray);
    XMapSubwindows(d, bar);
    XMapWindow(d, bar);
    XMapWindow(d, part(root, "Button", 0, top, 60, HEIGHT, 0x208020));
    for (;;) {
        XNextEvent(d, &e);
        if ((e.type == MapNotify || e.type == UnmapNotify) && XGetClassHint(d, e.xmap.window, &hint)) {
            printf("%s %s\n", e.type == MapNotify ? "shown" : "hidden", hint.res_class);
            fflush(stdout);
            XFree(hint.res_name);
            XFree(hint.res_class);
        }
    }
}
