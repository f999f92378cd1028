/* Stand-in for Windows' user32.dll under Mono (built as libuser32.so by stubs/env): RegisterHotKey
   grabs the key on the X root window, through a connection of its own that a thread of its own
   reads, and sends each press to the registered window (on Mono the hwnd is its X window) as a
   ClientMessage of type _SWF_PostMessageAtom, which Mono's X11 driver posts as WM_HOTKEY;
   UnregisterHotKey ends that for the window. With no display both only succeed. No mouse button is
   reported down, setting the wallpaper succeeds, and DestroyIcon frees an icon of the shell32
   stand-in (a libgdiplus image). */
#include <X11/Xlib.h>
#include <pthread.h>
#include <stdlib.h>

struct hotkey { Window hwnd; int id, mods, vk; struct hotkey *next; };
static struct hotkey *hotkeys;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static Display *dpy;
static Atom post;
static XErrorHandler others;

/* Errors on this connection (a press sent to a window that is gone: each press goes to every window
   that registered the key, also to one destroyed without UnregisterHotKey) are ignored; the others
   go to the handler set before (Mono's). */
static int ignore(Display *d, XErrorEvent *e) { return d == dpy ? 0 : others(d, e); }

/* MOD_ALT, MOD_CONTROL, MOD_SHIFT, MOD_WIN as X modifiers. */
static int xmods(int mods) { return (mods & 1 ? Mod1Mask : 0) | (mods & 2 ? ControlMask : 0) | (mods & 4 ? ShiftMask : 0) | (mods & 8 ? Mod4Mask : 0); }

/* Grabs the registered keys anew, each also with CapsLock (LockMask) and NumLock (Mod2Mask); the
   virtual key codes of letters and digits are their keysyms. */
static void grab(void)
{
    XUngrabKey(dpy, AnyKey, AnyModifier, DefaultRootWindow(dpy));
    for (struct hotkey *h = hotkeys; h; h = h->next)
        for (int locks = 0; locks < 4; locks++)
            XGrabKey(dpy, XKeysymToKeycode(dpy, h->vk), xmods(h->mods) | (locks & 1 ? LockMask : 0) | (locks & 2 ? Mod2Mask : 0),
                     DefaultRootWindow(dpy), True, GrabModeAsync, GrabModeAsync);
    XSync(dpy, False);
}

static void *presses(void *unused)
{
    XEvent ev;
    for (;;) {
        XNextEvent(dpy, &ev);
        if (ev.type != KeyPress) continue;
        pthread_mutex_lock(&lock);
        for (struct hotkey *h = hotkeys; h; h = h->next)
            if (ev.xkey.keycode == XKeysymToKeycode(dpy, h->vk) && (ev.xkey.state & ~(LockMask | Mod2Mask)) == xmods(h->mods)) {
                XEvent msg = { .xclient = { .type = ClientMessage, .window = h->hwnd, .message_type = post, .format = 32,
                                            .data.l = { h->hwnd, 0x312, h->id, h->vk << 16 | h->mods } } };
                XSendEvent(dpy, h->hwnd, False, 0, &msg);
            }
        pthread_mutex_unlock(&lock);
        XFlush(dpy);
    }
    return NULL;
}

int RegisterHotKey(void *hwnd, int id, int mods, int vk)
{
    pthread_t thread;
    if (!dpy) {
        XInitThreads(); /* the thread and the callers share the connection */
        if (!(dpy = XOpenDisplay(NULL))) return 1;
        post = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
        others = XSetErrorHandler(ignore);
        pthread_create(&thread, NULL, presses, NULL);
    }
    struct hotkey *h = malloc(sizeof *h);
    pthread_mutex_lock(&lock);
    *h = (struct hotkey) { (Window) hwnd, id, mods, vk, hotkeys };
    hotkeys = h;
    grab();
    pthread_mutex_unlock(&lock);
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    if (!dpy) return 1;
    pthread_mutex_lock(&lock);
    for (struct hotkey **p = &hotkeys, *h; (h = *p); )
        if (h->hwnd == (Window) hwnd && h->id == id) { *p = h->next; free(h); } else p = &h->next;
    grab();
    pthread_mutex_unlock(&lock);
    return 1;
}

unsigned GetAsyncKeyState(int vkey) { return 0; }
int SystemParametersInfoA(int action, int param, const char *value, int winini) { return 1; }
int GdipDisposeImage(void *image);
int DestroyIcon(void *icon) { return GdipDisposeImage(icon) == 0; }
