/* Stand-in for the Windows DLL user32.dll, which can't be had here: the few members that
   CheckCall, its AppActivate stand-in and the Logger32 stand-in declare, done over X11 so that
   Mono's Windows Forms receive them. Mono loads it as libuser32.so for Lib "user32".
   - A window's title is WM_NAME on its X frame; the Form's handle is the frame's first child.
   - A registered message is an X atom, moved into 0xC000 and up.
   - A posted message is a ClientMessage of type _SWF_PostMessageAtom, which Mono hands to the
     WndProc of the control whose handle it names, in any process on the display.
   - WM_SETTEXT is typed as WM_CHAR messages; the length typed is kept on the target window,
     so that the next WM_SETTEXT first takes that many characters out again. */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <pthread.h>
#include <stdint.h>
#include <string.h>

#define WM_SETTEXT 12
#define WM_CHAR 0x102

static Display *display;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static int failed;
static int (*previous_handler)(Display *, XErrorEvent *);

static int on_error(Display *d, XErrorEvent *e)
{
    if (d == display) {
        failed = 1;
        return 0;
    }
    return previous_handler ? previous_handler(d, e) : 0;
}

static Display *open_display(void)
{
    pthread_mutex_lock(&lock);
    if (!display) {
        display = XOpenDisplay(NULL);
        previous_handler = XSetErrorHandler(on_error);
    }
    failed = 0;
    return display;
}

/* Opens the display for a call on window hwnd, holding the lock, or tells that it can't. */
static int open_for(intptr_t hwnd)
{
    if (open_display() && hwnd)
        return 1;
    pthread_mutex_unlock(&lock);
    return 0;
}

/* The handle of the top-level window with that title: a child of the root, or, under a window
   manager that reparents, a child of its frame. Deeper windows are controls, not searched. */
static Window find(Window parent, const char *title, int depth)
{
    Window root, up, *children, found = 0;
    unsigned int count, i;
    char *name;
    if (!XQueryTree(display, parent, &root, &up, &children, &count))
        return 0;
    for (i = count; i-- > 0 && !found;) {   /* topmost first */
        if (XFetchName(display, children[i], &name)) {
            if (strcmp(name, title) == 0) {
                Window *inner;
                unsigned int n;
                if (XQueryTree(display, children[i], &root, &up, &inner, &n) && n > 0) {
                    found = inner[0];
                    XFree(inner);
                }
            }
            XFree(name);
        } else if (depth < 2) {
            found = find(children[i], title, depth + 1);
        }
    }
    if (children)
        XFree(children);
    return found;
}

intptr_t FindWindowA(const char *class_name, const char *title)
{
    Window w = 0;
    (void)class_name;
    if (open_display() && title)
        w = find(DefaultRootWindow(display), title, 1);
    pthread_mutex_unlock(&lock);
    return (intptr_t)w;
}

intptr_t RegisterWindowMessageA(const char *name)
{
    intptr_t id = 0;
    if (open_display() && name && *name)
        id = 0xC000 + (intptr_t)XInternAtom(display, name, False);
    pthread_mutex_unlock(&lock);
    return id;
}

static int post(intptr_t hwnd, intptr_t msg, intptr_t wparam, intptr_t lparam)
{
    XEvent ev;
    memset(&ev, 0, sizeof ev);
    ev.xclient.type = ClientMessage;
    ev.xclient.window = (Window)hwnd;
    ev.xclient.message_type = XInternAtom(display, "_SWF_PostMessageAtom", False);
    ev.xclient.format = 32;
    ev.xclient.data.l[0] = (long)hwnd;
    ev.xclient.data.l[1] = (long)msg;
    ev.xclient.data.l[2] = (long)wparam;
    ev.xclient.data.l[3] = (long)lparam;
    return XSendEvent(display, (Window)hwnd, False, 0, &ev) != 0;
}

/* Sends what was queued and tells whether the X server took it all. */
static intptr_t flushed(int sent)
{
    XSync(display, False);
    sent = sent && !failed;
    failed = 0;
    pthread_mutex_unlock(&lock);
    return sent;
}

intptr_t PostMessageA(intptr_t hwnd, intptr_t msg, intptr_t wparam, intptr_t lparam)
{
    if (!open_for(hwnd))
        return 0;
    return flushed(post(hwnd, msg, wparam, lparam));
}

static int set_text(intptr_t hwnd, const char *text)
{
    Atom length_atom = XInternAtom(display, "_USER32_SETTEXT_LENGTH", False);
    Atom type;
    int format, sent = 1;
    unsigned long items, rest, length = 0, typed = 0;
    unsigned char *data = NULL;
    if (XGetWindowProperty(display, (Window)hwnd, length_atom, 0, 1, False, XA_CARDINAL, &type,
                           &format, &items, &rest, &data) == Success && data) {
        if (items == 1)
            length = *(unsigned long *)data;
        XFree(data);
    }
    while (length-- > 0 && sent)
        sent = post(hwnd, WM_CHAR, 8, 0);
    for (; text && *text && sent; text++) {
        if (*text == '\n')
            continue;
        sent = post(hwnd, WM_CHAR, (unsigned char)*text, 0);
        typed++;
    }
    XChangeProperty(display, (Window)hwnd, length_atom, XA_CARDINAL, 32, PropModeReplace,
                    (unsigned char *)&typed, 1);
    return sent;
}

intptr_t SendMessageA(intptr_t hwnd, intptr_t msg, intptr_t wparam, const char *lparam)
{
    if (!open_for(hwnd))
        return 0;
    if (msg == WM_SETTEXT)
        return flushed(set_text(hwnd, lparam));
    return flushed(post(hwnd, msg, wparam, (intptr_t)lparam));
}

intptr_t SetForegroundWindow(intptr_t hwnd)
{
    Window root, parent, *children, frame = (Window)hwnd;
    unsigned int count;
    if (!open_for(hwnd))
        return 0;
    /* Raise the top-level frame that holds the window, and give the window the focus. */
    while (XQueryTree(display, frame, &root, &parent, &children, &count)) {
        if (children)
            XFree(children);
        if (parent == root || !parent)
            break;
        frame = parent;
    }
    XRaiseWindow(display, frame);
    XSetInputFocus(display, (Window)hwnd, RevertToParent, CurrentTime);
    return flushed(1);
}
