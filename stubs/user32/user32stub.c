/*
 * Stand-in for the user32.dll calls that the programs P/Invoke, for Mono on X11 (Xvfb).
 * Mono maps user32 to this library (dllmap in the config that build.sh writes). It answers from the
 * X display in DISPLAY: top-level windows and their titles, the owning process (X-Resource),
 * visibility, iconic state, the foreground window, activation (SetForegroundWindow, SC_RESTORE),
 * and key events through XTest.
 * A window handle is the X window id. For a Mono form it is Form.Handle: Mono's X11 driver puts the
 * form's window as the only child of a frame window that carries the title and has no WM_CLASS.
 * Strings are UTF-8 (Mono marshals Ansi and Auto strings as UTF-8); lengths are in bytes.
 */
#define _GNU_SOURCE
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <X11/Xutil.h>
#include <X11/extensions/XTest.h>
#include <X11/extensions/XRes.h>
#include <X11/keysym.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef int (*WNDENUMPROC)(intptr_t hwnd, int lParam);

static pthread_mutex_t lock = PTHREAD_RECURSIVE_MUTEX_INITIALIZER_NP;
static Display *dpy;
static XErrorHandler prev_handler;
static int wm;          /* a window manager runs: set on each call */

/* Windows can vanish between two requests: errors on this connection are ignored, others go on. */
static int on_error(Display *d, XErrorEvent *e)
{
    if (d == dpy || !prev_handler) return 0;
    return prev_handler(d, e);
}

static int wm_running(void);

static int enter(void)
{
    pthread_mutex_lock(&lock);
    if (!dpy) dpy = XOpenDisplay(NULL);
    if (!dpy) { pthread_mutex_unlock(&lock); return 0; }
    prev_handler = XSetErrorHandler(on_error);
    wm = wm_running();
    return 1;
}

static void leave(void)
{
    XSync(dpy, False);
    XSetErrorHandler(prev_handler);
    pthread_mutex_unlock(&lock);
}

static Atom atom(const char *name) { return XInternAtom(dpy, name, False); }

/* Reads a property; returns its data (XFree it) or NULL. */
static unsigned char *prop(Window w, Atom name, Atom *type, int *format, unsigned long *n)
{
    unsigned long after;
    unsigned char *data = NULL;
    if (XGetWindowProperty(dpy, w, name, 0, 65536, False, AnyPropertyType, type, format, n, &after, &data) != Success)
        return NULL;
    if (*type == None) { if (data) XFree(data); return NULL; }
    return data;
}

static int has_prop(Window w, const char *name)
{
    Atom type; int format; unsigned long n;
    unsigned char *d = prop(w, atom(name), &type, &format, &n);
    if (d) XFree(d);
    return d != NULL;
}

static long card_prop(Window w, const char *name, long dflt)
{
    Atom type; int format; unsigned long n;
    long v = dflt;
    unsigned char *d = prop(w, atom(name), &type, &format, &n);
    if (d && format == 32 && n > 0) v = ((long *)d)[0];
    if (d) XFree(d);
    return v;
}

static Window parent_of(Window w, Window *root, Window **kids, unsigned int *nkids)
{
    Window r = None, p = None, *k = NULL;
    unsigned int n = 0;
    if (!XQueryTree(dpy, w, &r, &p, &k, &n)) { k = NULL; n = 0; p = None; }
    if (root) *root = r;
    if (kids) { *kids = k; *nkids = n; } else if (k) XFree(k);
    return p;
}

static int wm_running(void)
{
    Window root = DefaultRootWindow(dpy);
    long check = card_prop(root, "_NET_SUPPORTING_WM_CHECK", 0);
    return check != 0 && card_prop((Window)check, "_NET_SUPPORTING_WM_CHECK", 0) == check;
}

/* Under a reparenting window manager the client is the descendant of a frame that has WM_STATE. */
static Window client_below(Window w, int depth)
{
    Window *kids; unsigned int n, i;
    Window found = None;
    if (!wm) return None;
    if (has_prop(w, "WM_STATE")) return w;
    if (depth > 2) return None;
    parent_of(w, NULL, &kids, &n);
    for (i = 0; i < n && !found; i++) found = client_below(kids[i], depth + 1);
    if (kids) XFree(kids);
    return found;
}

/* The top-level window (the one with the title) of any window handle, or None. */
static Window toplevel(intptr_t h)
{
    Window w = (Window)h, root = None, p;
    int steps = 0;
    if (!h) return None;
    while (steps++ < 64) {
        if (has_prop(w, "WM_STATE")) return w;
        p = parent_of(w, &root, NULL, NULL);
        if (p == None) return None;           /* gone, or the root itself */
        if (p == root) {
            Window c = client_below(w, 0);
            return c ? c : w;
        }
        w = p;
    }
    return None;
}

/* The handle given out for a top-level window: Mono's Form.Handle, else the window itself. */
static intptr_t handle_of(Window top)
{
    Window *kids; unsigned int n;
    intptr_t h = (intptr_t)top;
    if (top == None) return 0;
    parent_of(top, NULL, &kids, &n);
    if (n == 1 && !has_prop(top, "WM_CLASS")) h = (intptr_t)kids[0];
    if (kids) XFree(kids);
    return h;
}

/* Title as UTF-8: _NET_WM_NAME, else WM_NAME (Latin-1 STRING converted). Caller frees. */
static char *title_of(Window top)
{
    Atom type; int format; unsigned long n, i;
    unsigned char *d;
    char *s, *o;
    if (top == None) return NULL;
    d = prop(top, atom("_NET_WM_NAME"), &type, &format, &n);
    if (d && format == 8 && n > 0) {
        s = strndup((char *)d, n);
        XFree(d);
        return s;
    }
    if (d) XFree(d);
    d = prop(top, XA_WM_NAME, &type, &format, &n);
    if (!d) return NULL;
    if (format != 8 || n == 0) { XFree(d); return NULL; }
    o = s = malloc(n * 2 + 1);
    for (i = 0; i < n; i++) {
        if (type == XA_STRING && d[i] >= 0x80) { *o++ = 0xC0 | (d[i] >> 6); *o++ = 0x80 | (d[i] & 0x3F); }
        else *o++ = d[i];
    }
    *o = 0;
    XFree(d);
    return s;
}

static int iconic(Window top)
{
    Atom type, hidden = atom("_NET_WM_STATE_HIDDEN"); int format; unsigned long n, i;
    unsigned char *d;
    int r = card_prop(top, "WM_STATE", 0) == IconicState;
    d = prop(top, atom("_NET_WM_STATE"), &type, &format, &n);
    if (d && format == 32)
        for (i = 0; i < n; i++) if (((Atom *)d)[i] == hidden) r = 1;
    if (d) XFree(d);
    return r;
}

static int viewable(Window w)
{
    XWindowAttributes a;
    return XGetWindowAttributes(dpy, w, &a) && a.map_state == IsViewable;
}

static Window owner_of(Window top)
{
    Window owner = None;
    if (top == None || !XGetTransientForHint(dpy, top, &owner)) return None;
    return toplevel((intptr_t)owner);
}

/* Top-level windows, top of the stacking order first (the order EnumWindows gives on Windows). */
static int toplevels(Window **out)
{
    Window *kids; unsigned int n, i;
    int m = 0;
    parent_of(DefaultRootWindow(dpy), NULL, &kids, &n);
    *out = malloc((n + 1) * sizeof(Window));
    for (i = n; i-- > 0;) {
        Window c = client_below(kids[i], 0);
        (*out)[m++] = c ? c : kids[i];
    }
    if (kids) XFree(kids);
    return m;
}

int EnumWindows(WNDENUMPROC proc, int lParam)
{
    Window *wins; intptr_t *hs;
    int n, i;
    if (!proc || !enter()) return 0;
    n = toplevels(&wins);
    hs = malloc((n + 1) * sizeof(intptr_t));
    for (i = 0; i < n; i++) hs[i] = handle_of(wins[i]);
    free(wins);
    leave();
    for (i = 0; i < n; i++) if (!proc(hs[i], lParam)) break;
    free(hs);
    return 1;
}

int GetWindowTextLength(intptr_t h)
{
    char *t;
    int len = 0;
    if (!enter()) return 0;
    t = title_of(toplevel(h));
    if (t) { len = (int)strlen(t); free(t); }
    leave();
    return len;
}

int GetWindowText(intptr_t h, char *buf, int max)
{
    char *t;
    int len = 0;
    if (!buf || max <= 0) return 0;
    buf[0] = 0;
    if (!enter()) return 0;
    t = title_of(toplevel(h));
    if (t) {
        len = (int)strlen(t);
        if (len > max - 1) {
            len = max - 1;
            while (len > 0 && ((unsigned char)t[len] & 0xC0) == 0x80) len--;   /* no half character */
        }
        memcpy(buf, t, len);
        buf[len] = 0;
        free(t);
    }
    leave();
    return len;
}

/* The process id comes from the X server (X-Resource); the thread id returned is that process id. */
unsigned int GetWindowThreadProcessId(intptr_t h, unsigned int *pid)
{
    Window top;
    XResClientIdSpec spec;
    XResClientIdValue *ids = NULL;
    long n = 0, i;
    pid_t found = -1;
    int ev, er;
    if (pid) *pid = 0;
    if (!enter()) return 0;
    top = toplevel(h);
    if (top != None && XResQueryExtension(dpy, &ev, &er)) {
        spec.client = top;
        spec.mask = XRES_CLIENT_ID_PID_MASK;
        if (XResQueryClientIds(dpy, 1, &spec, &n, &ids) == Success) {
            for (i = 0; i < n && found < 0; i++) found = XResGetClientPid(&ids[i]);
            XResClientIdsDestroy(n, ids);
        }
    }
    if (found < 0 && top != None) found = (pid_t)card_prop(top, "_NET_WM_PID", -1);
    leave();
    if (found < 0) return 0;
    if (pid) *pid = (unsigned int)found;
    return (unsigned int)found;
}

/* Visible as on Windows: shown on the screen, or minimized by a window manager. */
int IsWindowVisible(intptr_t h)
{
    Window top;
    int r = 0;
    if (!enter()) return 0;
    top = toplevel(h);
    if (top != None) r = viewable(top) || iconic(top);
    leave();
    return r;
}

int IsIconic(intptr_t h)
{
    Window top;
    int r = 0;
    if (!enter()) return 0;
    top = toplevel(h);
    if (top != None) r = iconic(top);
    leave();
    return r;
}

/* The desktop window, where a window manager or file manager has one; else none. */
intptr_t GetShellWindow(void)
{
    Window *wins; int n, i;
    Atom type, desktop; int format; unsigned long cnt;
    unsigned char *d;
    intptr_t r = 0;
    if (!enter()) return 0;
    desktop = atom("_NET_WM_WINDOW_TYPE_DESKTOP");
    n = toplevels(&wins);
    for (i = 0; i < n && !r; i++) {
        d = prop(wins[i], atom("_NET_WM_WINDOW_TYPE"), &type, &format, &cnt);
        if (d && format == 32 && cnt > 0 && ((Atom *)d)[0] == desktop) r = handle_of(wins[i]);
        if (d) XFree(d);
    }
    free(wins);
    leave();
    return r;
}

/* The window manager's active window; without one the focus window, else the top viewable window. */
intptr_t GetForegroundWindow(void)
{
    Window root, focus = None, top = None, *wins;
    XWindowAttributes a;
    int revert, n, i;
    intptr_t r;
    if (!enter()) return 0;
    root = DefaultRootWindow(dpy);
    if (wm) {
        top = toplevel(card_prop(root, "_NET_ACTIVE_WINDOW", 0));
    } else {
        XGetInputFocus(dpy, &focus, &revert);
        if (focus != None && focus != PointerRoot && focus != root) top = toplevel((intptr_t)focus);
        if (top == None) {
            n = toplevels(&wins);
            for (i = 0; i < n && top == None; i++)
                if (XGetWindowAttributes(dpy, wins[i], &a) && a.map_state == IsViewable && !a.override_redirect)
                    top = wins[i];
            free(wins);
        }
    }
    r = handle_of(top);
    leave();
    return r;
}

#define GW_OWNER 4

/* Only GW_OWNER (the transient-for window) is answered; other commands give 0. */
intptr_t GetWindow(intptr_t h, int cmd)
{
    intptr_t r = 0;
    if (cmd != GW_OWNER || !enter()) return 0;
    r = handle_of(owner_of(toplevel(h)));
    leave();
    return r;
}

/* A top-level window's parent is its owner; a child window's parent is the X parent. */
intptr_t GetParent(intptr_t h)
{
    Window top, root, p, *kids;
    unsigned int n;
    intptr_t r = 0;
    if (!h || !enter()) return 0;
    top = toplevel(h);
    if (top != None && (handle_of(top) == h || (intptr_t)top == h)) {
        r = handle_of(owner_of(top));
    } else if (top != None) {
        p = parent_of((Window)h, &root, NULL, NULL);
        /* a Mono control is the only child of its own frame window */
        parent_of(p, NULL, &kids, &n);
        if (n == 1 && !has_prop(p, "WM_CLASS") && p != top) p = parent_of(p, NULL, NULL, NULL);
        if (kids) XFree(kids);
        r = (intptr_t)p;
    }
    leave();
    return r;
}

/* Raises the window and makes it active: through the window manager, else by the X focus. */
static int activate(Window top)
{
    XEvent e;
    if (top == None) return 0;
    XMapRaised(dpy, top);
    if (wm) {
        memset(&e, 0, sizeof e);
        e.xclient.type = ClientMessage;
        e.xclient.window = top;
        e.xclient.message_type = atom("_NET_ACTIVE_WINDOW");
        e.xclient.format = 32;
        e.xclient.data.l[0] = 2;
        e.xclient.data.l[1] = CurrentTime;
        XSendEvent(dpy, DefaultRootWindow(dpy), False, SubstructureRedirectMask | SubstructureNotifyMask, &e);
    } else {
        XSync(dpy, False);
        XSetInputFocus(dpy, top, RevertToPointerRoot, CurrentTime);
    }
    return 1;
}

int SetForegroundWindow(intptr_t h)
{
    int r;
    if (!enter()) return 0;
    r = activate(toplevel(h));
    leave();
    return r;
}

#define WM_SYSCOMMAND 0x0112
#define SC_RESTORE 0xF120

/* Only WM_SYSCOMMAND SC_RESTORE is handled: the window is shown, raised and made active. */
intptr_t SendMessage(intptr_t h, int msg, intptr_t wparam, intptr_t lparam)
{
    (void)lparam;
    if (msg != WM_SYSCOMMAND || (wparam & 0xFFF0) != SC_RESTORE || !enter()) return 0;
    activate(toplevel(h));
    leave();
    return 0;
}

/* Windows virtual-key code to X keysym, for the keys a US keyboard has. */
static KeySym keysym_of(unsigned char vk)
{
    static const struct { unsigned char vk; KeySym ks; } map[] = {
        {0x08, XK_BackSpace}, {0x09, XK_Tab}, {0x0C, XK_Clear}, {0x0D, XK_Return}, {0x10, XK_Shift_L},
        {0x11, XK_Control_L}, {0x12, XK_Alt_L}, {0x13, XK_Pause}, {0x14, XK_Caps_Lock}, {0x1B, XK_Escape},
        {0x20, XK_space}, {0x21, XK_Prior}, {0x22, XK_Next}, {0x23, XK_End}, {0x24, XK_Home},
        {0x25, XK_Left}, {0x26, XK_Up}, {0x27, XK_Right}, {0x28, XK_Down}, {0x2C, XK_Print},
        {0x2D, XK_Insert}, {0x2E, XK_Delete}, {0x5B, XK_Super_L}, {0x5C, XK_Super_R}, {0x5D, XK_Menu},
        {0x6A, XK_KP_Multiply}, {0x6B, XK_KP_Add}, {0x6C, XK_KP_Separator}, {0x6D, XK_KP_Subtract},
        {0x6E, XK_KP_Decimal}, {0x6F, XK_KP_Divide}, {0x90, XK_Num_Lock}, {0x91, XK_Scroll_Lock},
        {0xA0, XK_Shift_L}, {0xA1, XK_Shift_R}, {0xA2, XK_Control_L}, {0xA3, XK_Control_R},
        {0xA4, XK_Alt_L}, {0xA5, XK_Alt_R}, {0xBA, XK_semicolon}, {0xBB, XK_equal}, {0xBC, XK_comma},
        {0xBD, XK_minus}, {0xBE, XK_period}, {0xBF, XK_slash}, {0xC0, XK_grave}, {0xDB, XK_bracketleft},
        {0xDC, XK_backslash}, {0xDD, XK_bracketright}, {0xDE, XK_apostrophe},
    };
    size_t i;
    if (vk >= 'A' && vk <= 'Z') return XK_a + (vk - 'A');
    if (vk >= '0' && vk <= '9') return XK_0 + (vk - '0');
    if (vk >= 0x60 && vk <= 0x69) return XK_KP_0 + (vk - 0x60);
    if (vk >= 0x70 && vk <= 0x87) return XK_F1 + (vk - 0x70);
    for (i = 0; i < sizeof map / sizeof map[0]; i++) if (map[i].vk == vk) return map[i].ks;
    return NoSymbol;
}

#define KEYEVENTF_KEYUP 0x2

/* The key goes to the X focus, as a real key press would; keys without a keycode are dropped. */
void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra)
{
    KeySym ks = keysym_of(vk);
    KeyCode kc;
    int ev, er, maj, min;
    (void)scan; (void)extra;
    if (ks == NoSymbol || !enter()) return;
    kc = XKeysymToKeycode(dpy, ks);
    if (kc && XTestQueryExtension(dpy, &ev, &er, &maj, &min))
        XTestFakeKeyEvent(dpy, kc, (flags & KEYEVENTF_KEYUP) ? False : True, CurrentTime);
    leave();
}

/* The caret of a Mono text box is drawn by Mono itself, out of reach here: reports failure. */
int HideCaret(intptr_t h)
{
    (void)h;
    return 0;
}
