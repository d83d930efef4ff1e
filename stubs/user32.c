/* Stand-in for the Windows DLL user32 under Mono on Linux: only the entries that
   Sono-ZenraVik's jobs call, each doing on the X display what its name says.
   Built into libuser32.so beside the exe; window handles are X window ids. */
#include <pthread.h>
#include <string.h>
#include <unistd.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <X11/extensions/XTest.h>

static Display *anzeige(void)
{
    static Display *d;
    if (!d)
        d = XOpenDisplay(NULL);
    return d;
}

/* A top-level window by its title; the class name is not looked at. */
long FindWindowA(const char *klasse, const char *titel)
{
    Display *d = anzeige();
    Window wurzel, eltern, *kinder = NULL, gefunden = 0;
    unsigned int anzahl, i;
    char *name;
    if (!d || !titel || !XQueryTree(d, DefaultRootWindow(d), &wurzel, &eltern, &kinder, &anzahl))
        return 0;
    for (i = 0; i < anzahl && !gefunden; i++) {
        if (XFetchName(d, kinder[i], &name)) {
            if (strcmp(name, titel) == 0)
                gefunden = kinder[i];
            XFree(name);
        }
    }
    if (kinder)
        XFree(kinder);
    return (long)gefunden;
}

/* 0 hides, 2 and 6 minimize, every other command shows the window. */
long ShowWindow(long fenster, int befehl)
{
    Display *d = anzeige();
    if (!d || !fenster)
        return 0;
    if (befehl == 0)
        XUnmapWindow(d, fenster);
    else if (befehl == 2 || befehl == 6)
        XIconifyWindow(d, fenster, DefaultScreen(d));
    else
        XMapRaised(d, fenster);
    XFlush(d);
    return 1;
}

/* A parent of 0 makes the window top-level again. */
long SetParent(long kind, long eltern)
{
    Display *d = anzeige();
    if (!d || !kind)
        return 0;
    XReparentWindow(d, kind, eltern ? (Window)eltern : DefaultRootWindow(d), 0, 0);
    XFlush(d);
    return 1;
}

/* 0x8000 while the key is down: VK_CONTROL, VK_MENU and F1 to F12. */
long GetAsyncKeyState(long taste)
{
    Display *d = anzeige();
    KeySym links, rechts;
    char tasten[32];
    KeyCode k1, k2;
    if (taste == 0x11) {
        links = XK_Control_L;
        rechts = XK_Control_R;
    } else if (taste == 0x12) {
        links = XK_Alt_L;
        rechts = XK_Alt_R;
    } else if (taste >= 0x70 && taste <= 0x7B) {
        links = rechts = XK_F1 + (taste - 0x70);
    } else {
        return 0;
    }
    if (!d)
        return 0;
    XQueryKeymap(d, tasten);
    k1 = XKeysymToKeycode(d, links);
    k2 = XKeysymToKeycode(d, rechts);
    if ((k1 && (tasten[k1 / 8] & (1 << (k1 % 8)))) || (k2 && (tasten[k2 / 8] & (1 << (k2 % 8)))))
        return 0x8000;
    return 0;
}

int SetCursorPos(int x, int y)
{
    Display *d = anzeige();
    if (!d)
        return 0;
    XTestFakeMotionEvent(d, -1, x, y, 0);
    XSync(d, False);
    return 1;
}

/* Button down and up: left 0x2/0x4, right 0x8/0x10, middle 0x20/0x40. */
static void klicke(Display *d, int flags)
{
    if (flags & 0x2) XTestFakeButtonEvent(d, 1, True, 0);
    if (flags & 0x4) XTestFakeButtonEvent(d, 1, False, 0);
    if (flags & 0x8) XTestFakeButtonEvent(d, 3, True, 0);
    if (flags & 0x10) XTestFakeButtonEvent(d, 3, False, 0);
    if (flags & 0x20) XTestFakeButtonEvent(d, 2, True, 0);
    if (flags & 0x40) XTestFakeButtonEvent(d, 2, False, 0);
    XFlush(d);
}

static int frei(Display *d)
{
    if (XGrabPointer(d, DefaultRootWindow(d), False, 0, GrabModeAsync, GrabModeAsync, None, None, CurrentTime) != GrabSuccess)
        return 0;
    XUngrabPointer(d, CurrentTime);
    return 1;
}

static pthread_mutex_t sperre = PTHREAD_MUTEX_INITIALIZER;
static int offen;

/* Windows queues synthesized input. While Mono holds the pointer for the control whose Click
   event calls mouse_event, it would hand the click to that control again, so a button press
   waits (at most 3 s) until the pointer is free and then reaches the window under it; its
   release follows it. */
static void *spaeter(void *unbenutzt)
{
    Display *d = XOpenDisplay(NULL);
    int i;
    for (i = 0; i < 300 && !frei(d); i++)
        usleep(10000);
    pthread_mutex_lock(&sperre);
    klicke(d, offen);
    offen = 0;
    pthread_mutex_unlock(&sperre);
    XCloseDisplay(d);
    return unbenutzt;
}

void mouse_event(int flags, int dx, int dy, int daten, void *extra)
{
    Display *d = anzeige();
    pthread_t faden;
    if (!d)
        return;
    pthread_mutex_lock(&sperre);
    if (offen || ((flags & 0x2A) && !frei(d))) {
        if (!offen && pthread_create(&faden, NULL, spaeter, NULL) == 0)
            pthread_detach(faden);
        offen |= flags;
    } else {
        klicke(d, flags);
    }
    pthread_mutex_unlock(&sperre);
}
