/* Stand-in for the video-capture program (setting videoprg): opens a window with a drawn
   test picture in place of the ultrasound image and stays until it is ended. Mono names a
   process by its executable file, so this is built as a native executable named like
   videoprg. */
#include <X11/Xlib.h>

int main(void)
{
    Display *d = XOpenDisplay(NULL);
    Window w;
    XEvent e;
    int i;
    if (!d)
        return 1;
    w = XCreateSimpleWindow(d, DefaultRootWindow(d), 1040, 0, 640, 480, 0, 0, 0);
    XStoreName(d, w, "Videoaufnahme");
    XSelectInput(d, w, ExposureMask);
    XMapWindow(d, w);
    for (;;) {
        XNextEvent(d, &e);
        if (e.type != Expose)
            continue;
        for (i = 0; i < 8; i++) {
            XSetForeground(d, DefaultGC(d, 0), 0x242424 * i);
            XFillRectangle(d, w, DefaultGC(d, 0), i * 80, 0, 80, 480);
        }
        XSetForeground(d, DefaultGC(d, 0), 0xFFFFFF);
        XDrawString(d, w, DefaultGC(d, 0), 260, 240, "Videoaufnahme", 13);
    }
}
