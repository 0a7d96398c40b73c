/*
 * Stand-in for the running game (Titan Quest / Immortal Throne), which is not rebuilt: it opens
 * an X11 window named by its argument, with _NET_WM_PID set, and keeps it open until it is ended,
 * so that the program's "game is running" checks (FindWindow) find it.
 * Usage: tqgame "Titan Quest"   or   tqgame "Titan Quest: Immortal Throne"
 */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <stdio.h>
#include <unistd.h>

int main(int argc, char **argv)
{
    Display *d = XOpenDisplay(NULL);
    Window w;
    long pid = getpid();
    XEvent ev;

    if (argc < 2 || !d) {
        fprintf(stderr, "usage: tqgame TITLE (with $DISPLAY set)\n");
        return 2;
    }
    w = XCreateSimpleWindow(d, DefaultRootWindow(d), 0, 0, 320, 200, 0, 0, 0);
    XStoreName(d, w, argv[1]);
    XChangeProperty(d, w, XInternAtom(d, "_NET_WM_PID", False), XA_CARDINAL, 32, PropModeReplace,
                    (unsigned char *)&pid, 1);
    XMapWindow(d, w);
    XFlush(d);
    for (;;)
        XNextEvent(d, &ev);
}
