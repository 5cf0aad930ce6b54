/*
 * Stand-in for Windows' user32.dll, built as libuser32.so: Windows is a host that can't be had
 * here. It does the work of the calls Hide makes on the X display the program runs on (Xvfb here).
 * Only the members Hide calls are here, each with the signature of its declaration in
 * src/FunctConstGlobals.vb (Long is 64-bit, Integer 32-bit). An hwnd is an X window id: the calls
 * act on its top-level client window, and GetForegroundWindow gives the handle the program holds
 * for that window, its one child where it has one (a Mono form's Handle), else the window itself.
 */
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/keysym.h>
#include <stdint.h>
#include <string.h>

static Display *dpy;
static int (*previous_handler)(Display *, XErrorEvent *);

/* Errors on this connection (a window that is gone) make the call fail, not the program end. */
static int on_error(Display *d, XErrorEvent *e)
{
    if (d == dpy) return 0;
    return previous_handler ? previous_handler(d, e) : 0;
}

static Display *display(void)
{
    if (!dpy && (dpy = XOpenDisplay(NULL)))
        previous_handler = XSetErrorHandler(on_error);
    return dpy;
}

/* The window's ICCCM WM_STATE (IconicState and so on), -1 where it has none. */
static long wm_state(Window w)
{
    Atom type = None;
    int format;
    unsigned long items, after;
    unsigned char *data = NULL;
    long state = -1;
    if (XGetWindowProperty(dpy, w, XInternAtom(dpy, "WM_STATE", False), 0, 1, False,
                           AnyPropertyType, &type, &format, &items, &after, &data) == Success
        && type != None)
        state = data && items == 1 && format == 32 ? *(long *)data : 0;
    if (data) XFree(data);
    return state;
}

/* The top-level client window of hwnd: the nearest ancestor-or-self with WM_STATE, else the one
 * whose parent is the root. 0 when hwnd is no window. */
static Window toplevel(int hwnd)
{
    Window w = (Window)(unsigned int)hwnd, root, parent, *children;
    unsigned int n;
    if (!display() || !w) return 0;
    for (;;) {
        if (wm_state(w) >= 0) return w;
        if (!XQueryTree(dpy, w, &root, &parent, &children, &n)) return 0;
        if (children) XFree(children);
        if (w == root) return 0;
        if (parent == root) return w;
        w = parent;
    }
}

static KeySym keysym_of(int64_t vk, int second)
{
    if (vk >= 0x70 && vk <= 0x7B) return second ? NoSymbol : XK_F1 + (vk - 0x70);
    switch (vk) {
    case 0x10: return second ? XK_Shift_R : XK_Shift_L;
    case 0x11: return second ? XK_Control_R : XK_Control_L;
    case 0x12: return second ? XK_Alt_R : XK_Alt_L;
    case 0x1B: return second ? NoSymbol : XK_Escape;
    }
    return NoSymbol;
}

/* &H8000 while the key is down on the X keyboard, else 0. */
int GetAsyncKeyState(int64_t vKey)
{
    Display *d = display();
    char keys[32];
    int i;
    if (!d) return 0;
    XQueryKeymap(d, keys);
    for (i = 0; i < 2; i++) {
        KeySym sym = keysym_of(vKey, i);
        KeyCode code = sym == NoSymbol ? 0 : XKeysymToKeycode(d, sym);
        if (code && (keys[code / 8] & (1 << (code % 8)))) return 0x8000;
    }
    return 0;
}

/* The handle of the window with the input focus (see the top), 0 where none. */
int GetForegroundWindow(void)
{
    Display *d = display();
    Window focus, w, root, parent, *children;
    unsigned int n;
    int revert;
    if (!d) return 0;
    XGetInputFocus(d, &focus, &revert);
    if (focus == None || focus == PointerRoot || focus == DefaultRootWindow(d)) return 0;
    w = toplevel((int)focus);
    if (!w || !XQueryTree(d, w, &root, &parent, &children, &n)) return 0;
    if (n == 1) w = children[0];
    if (children) XFree(children);
    return (int)w;
}

static int title(int hwnd, char *buf, int cch)
{
    Window w = toplevel(hwnd);
    XTextProperty text;
    int n = 0;
    if (!w || !XGetWMName(dpy, w, &text)) return 0;
    if (text.value) {
        n = (int)strlen((char *)text.value);
        if (buf) {
            if (n > cch - 1) n = cch > 0 ? cch - 1 : 0;
            memcpy(buf, text.value, n);
            if (cch > 0) buf[n] = 0;
        }
        XFree(text.value);
    }
    return n;
}

int GetWindowTextLengthA(int hwnd) { return title(hwnd, NULL, 0); }

int GetWindowTextA(int hwnd, char *lpString, int cch) { return title(hwnd, lpString, cch); }

int SetWindowTextA(int hwnd, char *lpString)
{
    Window w = toplevel(hwnd);
    if (!w) return 0;
    XStoreName(dpy, w, lpString);
    XChangeProperty(dpy, w, XInternAtom(dpy, "_NET_WM_NAME", False),
                    XInternAtom(dpy, "UTF8_STRING", False), 8, PropModeReplace,
                    (unsigned char *)lpString, (int)strlen(lpString));
    XSync(dpy, False);
    return 1;
}

/* 0 hides (withdraws) the window; 1, 5 and 9 show it; 2 and 6 show it minimised. Returns whether
 * it was visible before. */
int ShowWindow(int hwnd, int nCmdShow)
{
    Window w = toplevel(hwnd);
    XWindowAttributes attributes;
    XWMHints *hints;
    int was_visible;
    if (!w || !XGetWindowAttributes(dpy, w, &attributes)) return 0;
    was_visible = attributes.map_state != IsUnmapped;
    switch (nCmdShow) {
    case 0:
        XWithdrawWindow(dpy, w, XScreenNumberOfScreen(attributes.screen));
        break;
    case 2:
    case 6:
        if (was_visible) {
            XIconifyWindow(dpy, w, XScreenNumberOfScreen(attributes.screen));
            break;
        }
        /* fall through: a withdrawn window is mapped in the iconic state */
    case 1:
    case 5:
    case 9:
        hints = XGetWMHints(dpy, w);
        if (!hints) hints = XAllocWMHints();
        hints->flags |= StateHint;
        hints->initial_state = nCmdShow == 2 || nCmdShow == 6 ? IconicState : NormalState;
        XSetWMHints(dpy, w, hints);
        XFree(hints);
        XMapWindow(dpy, w);
        break;
    }
    XSync(dpy, False);
    return was_visible;
}

/* Whether the window is minimised: its WM_STATE is IconicState. */
int IsIconic(int hwnd)
{
    Window w = toplevel(hwnd);
    return w && wm_state(w) == IconicState;
}
