/* Stand-in for the two hotkey calls of Windows' user32.dll that Form1 makes, which can't be had
 * here. It grabs each key on the X root window through its own display connection and, on a
 * press, posts WM_HOTKEY to the registered window as Mono's X11 driver posts messages: a
 * ClientMessage of the atom _SWF_PostMessageAtom holding {hwnd, message, wParam, lParam}. */
#include <X11/Xlib.h>
#include <X11/keysym.h>
#include <poll.h>
#include <pthread.h>

#define WM_HOTKEY 0x312
#define MAX_KEYS 32

struct hotkey { Window hwnd; int id; int keycode; unsigned int mods; };

static struct hotkey keys[MAX_KEYS];
static int count;
static Display *dpy;
static Atom post_atom;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static XErrorHandler previous_handler;
static int failed;

/* Errors on this library's own connection (a key another client holds) fail the call; others go
 * to the handler that was there before, Mono's own. */
static int on_error(Display *d, XErrorEvent *e)
{
    if (d == dpy) { failed = 1; return 0; }
    return previous_handler ? previous_handler(d, e) : 0;
}

static void *listen_keys(void *unused)
{
    struct pollfd fd = { ConnectionNumber(dpy), POLLIN, 0 };
    (void)unused;
    for (;;) {
        pthread_mutex_lock(&lock);
        while (XPending(dpy)) {
            XEvent ev;
            XNextEvent(dpy, &ev);
            for (int i = 0; ev.type == KeyPress && i < count; i++) {
                if (keys[i].keycode != (int)ev.xkey.keycode
                    || keys[i].mods != (ev.xkey.state & (ShiftMask | ControlMask | Mod1Mask)))
                    continue;
                XEvent msg = { 0 };
                msg.xclient.type = ClientMessage;
                msg.xclient.window = keys[i].hwnd;
                msg.xclient.message_type = post_atom;
                msg.xclient.format = 32;
                msg.xclient.data.l[0] = keys[i].hwnd;
                msg.xclient.data.l[1] = WM_HOTKEY;
                msg.xclient.data.l[2] = keys[i].id;
                XSendEvent(dpy, keys[i].hwnd, False, NoEventMask, &msg);
                XFlush(dpy);
            }
        }
        pthread_mutex_unlock(&lock);
        poll(&fd, 1, 100);
    }
    return NULL;
}

/* Windows' modifiers: MOD_ALT 1, MOD_CONTROL 2, MOD_SHIFT 4. The keys are F1 to F24 (&H70 on). */
int RegisterHotKey(void *hwnd, int id, int modifiers, int vk)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    if (!dpy && (dpy = XOpenDisplay(NULL))) {
        pthread_t thread;
        post_atom = XInternAtom(dpy, "_SWF_PostMessageAtom", False);
        previous_handler = XSetErrorHandler(on_error);
        pthread_create(&thread, NULL, listen_keys, NULL);
    }
    if (dpy && count < MAX_KEYS && vk >= 0x70 && vk <= 0x87) {
        struct hotkey key = { (Window)hwnd, id, XKeysymToKeycode(dpy, XK_F1 + vk - 0x70),
            (modifiers & 1 ? Mod1Mask : 0) | (modifiers & 2 ? ControlMask : 0)
            | (modifiers & 4 ? ShiftMask : 0) };
        failed = 0;
        XGrabKey(dpy, key.keycode, key.mods, DefaultRootWindow(dpy), False, GrabModeAsync, GrabModeAsync);
        XSync(dpy, False);
        if (!failed) {
            keys[count++] = key;
            ok = 1;
        }
    }
    pthread_mutex_unlock(&lock);
    return ok;
}

int UnregisterHotKey(void *hwnd, int id)
{
    int ok = 0;
    pthread_mutex_lock(&lock);
    for (int i = 0; i < count; i++) {
        if (keys[i].hwnd != (Window)hwnd || keys[i].id != id)
            continue;
        XUngrabKey(dpy, keys[i].keycode, keys[i].mods, DefaultRootWindow(dpy));
        XSync(dpy, False);
        keys[i] = keys[--count];
        ok = 1;
        break;
    }
    pthread_mutex_unlock(&lock);
    return ok;
}
