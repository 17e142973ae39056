/* Stand-in for the user32 calls that promotion makes, FindWindowA and ShowWindow, over Xlib: a window
   handle is the id of an X window on the default display. */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <string.h>

static Display *display;

static Display *connection(void)
{
    if (!display)
        display = XOpenDisplay(NULL);
    return display;
}

/* The first top-level window whose title is title and, unless class is NULL, whose class is class;
   0 when there is none. */
Window FindWindowA(const char *class, const char *title)
{
    Window root, parent, *children, found = 0;
    unsigned int count;
    if (!connection() || !XQueryTree(display, DefaultRootWindow(display), &root, &parent, &children, &count))
        return 0;
    for (unsigned int i = 0; i < count && !found; i++) {
        char *name = NULL;
        XClassHint hint = {NULL, NULL};
        if (XFetchName(display, children[i], &name) && strcmp(name, title) == 0
            && (!class || (XGetClassHint(display, children[i], &hint) && strcmp(hint.res_class, class) == 0)))
            found = children[i];
        XFree(name);
        XFree(hint.res_name);
        XFree(hint.res_class);
    }
    XFree(children);
    return found;
}

/* Command 0 unmaps the window and any other maps it; returns whether it was visible before. */
int ShowWindow(int hwnd, int command)
{
    XWindowAttributes attributes;
    if (!connection() || !XGetWindowAttributes(display, hwnd, &attributes))
        return 0;
    if (command == 0)
        XUnmapWindow(display, hwnd);
    else
        XMapWindow(display, hwnd);
    XSync(display, False);
    return attributes.map_state == IsViewable;
}
