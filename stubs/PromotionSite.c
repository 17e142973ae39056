/* Stand-in for PromotionSite.exe, the program that promotion watches: one top-level X window titled
   "PromotionSite", kept open until the process is killed. */
#include <X11/Xlib.h>

int main(void)
{
    Display *display = XOpenDisplay(NULL);
    if (!display)
        return 1;
    Window window = XCreateSimpleWindow(display, DefaultRootWindow(display), 300, 200, 200, 100, 0, 0,
                                        WhitePixel(display, DefaultScreen(display)));
    XStoreName(display, window, "PromotionSite");
    XMapWindow(display, window);
    for (XEvent event;;)
        XNextEvent(display, &event);
}
