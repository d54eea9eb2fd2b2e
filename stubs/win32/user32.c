/* user32 stand-in: the Windows DLL functions the program calls, for Mono on X11 (the DISPLAY
   server). Window handles (HWND) are X window ids; keys and buttons are read from the server;
   the system cursors are kept here and each change is printed (stdout, and the file named by
   SYSTEM_CURSOR_LOG if set), since the desktop pointer itself is not ours to change. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdint.h>
#include <pthread.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>
#include <X11/Xatom.h>
#include <X11/keysym.h>
#include <X11/extensions/XRes.h>

static Display *dpy;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static XErrorHandler old_handler;

static int ignore_error(Display *d, XErrorEvent *e) { (void)d; (void)e; return 0; }

/* Takes the lock and our own connection, with X errors (windows gone meanwhile) ignored. */
static Display *begin(void)
{
    pthread_mutex_lock(&lock);
    if (!dpy) dpy = XOpenDisplay(NULL);
    if (dpy) old_handler = XSetErrorHandler(ignore_error);
    return dpy;
}

static void end(void)
{
    if (dpy) { XSync(dpy, False); XSetErrorHandler(old_handler); }
    pthread_mutex_unlock(&lock);
}

/* ---- keys ---- */

short GetAsyncKeyState(int vk)
{
    int down = 0;
    Display *d = begin();
    if (d && (vk == 1 || vk == 2 || vk == 4)) {          /* VK_LBUTTON, VK_RBUTTON, VK_MBUTTON */
        Window r, c;
        int rx, ry, wx, wy;
        unsigned m = 0;
        XQueryPointer(d, DefaultRootWindow(d), &r, &c, &rx, &ry, &wx, &wy, &m);
        down = m & (vk == 1 ? Button1Mask : vk == 2 ? Button3Mask : Button2Mask);
    } else if (d) {
        KeySym ks[2] = { NoSymbol, NoSymbol };
        char keys[32];
        if (vk == 0x11) { ks[0] = XK_Control_L; ks[1] = XK_Control_R; }   /* VK_CONTROL */
        else if (vk == 0xA2) ks[0] = XK_Control_L;
        else if (vk == 0xA3) ks[0] = XK_Control_R;
        else if (vk >= 'A' && vk <= 'Z') ks[0] = XK_a + (vk - 'A');
        else if (vk >= '0' && vk <= '9') ks[0] = XK_0 + (vk - '0');
        XQueryKeymap(d, keys);
        for (int i = 0; i < 2; i++) {
            KeyCode kc = ks[i] != NoSymbol ? XKeysymToKeycode(d, ks[i]) : 0;
            if (kc && (keys[kc / 8] & (1 << (kc % 8)))) down = 1;
        }
    }
    end();
    return down ? (short)0x8000 : 0;
}

/* ---- windows ---- */

/* The child of the root that holds w (a top-level window, or a window manager's frame). */
static Window top_of(Display *d, Window w)
{
    Window root, parent, *kids;
    unsigned n;
    for (;;) {
        if (!XQueryTree(d, w, &root, &parent, &kids, &n)) return 0;
        if (kids) XFree(kids);
        if (parent == root || parent == None) return w;
        w = parent;
    }
}

/* The client window (with WM_STATE) at or below w, as a window manager frames it; 0 if none. */
static Window client_of(Display *d, Window w, Atom wm_state)
{
    Atom type = None;
    int fmt;
    unsigned long n, after;
    unsigned char *data = NULL;
    Window root, parent, *kids, found = 0;
    unsigned nk;
    if (wm_state == None) return 0;
    XGetWindowProperty(d, w, wm_state, 0, 0, False, AnyPropertyType, &type, &fmt, &n, &after, &data);
    if (data) XFree(data);
    if (type != None) return w;
    if (!XQueryTree(d, w, &root, &parent, &kids, &nk)) return 0;
    for (unsigned i = 0; i < nk && !found; i++) found = client_of(d, kids[i], wm_state);
    if (kids) XFree(kids);
    return found;
}

/* The topmost mapped top-level window that takes part in window management. */
static Window topmost(Display *d)
{
    Window root, parent, *kids, w = 0;
    unsigned n;
    XWindowAttributes a;
    if (!XQueryTree(d, DefaultRootWindow(d), &root, &parent, &kids, &n)) return 0;
    for (int i = (int)n - 1; i >= 0 && !w; i--)        /* kids come bottom to top */
        if (XGetWindowAttributes(d, kids[i], &a) && a.map_state == IsViewable &&
            a.class == InputOutput && !a.override_redirect) w = kids[i];
    if (kids) XFree(kids);
    return w;
}

void *GetForegroundWindow(void)
{
    Window w = 0, f;
    int rev;
    Display *d = begin();
    if (d) {
        XGetInputFocus(d, &f, &rev);
        if (f == None || f == PointerRoot || f == DefaultRootWindow(d)) w = topmost(d);
        else w = top_of(d, f);
        if (w) {
            Window c = client_of(d, w, XInternAtom(d, "WM_STATE", True));
            if (c) w = c;
        }
    }
    end();
    return (void *)(uintptr_t)w;
}

static int valid(Display *d, Window w)
{
    XWindowAttributes a;
    return w && XGetWindowAttributes(d, w, &a);
}

/* The title in UTF-8 (the ANSI code page under Mono), malloc'd, or NULL. */
static char *title(Display *d, Window w)
{
    Atom type;
    int fmt;
    unsigned long n, after;
    unsigned char *data = NULL;
    char *s = NULL, **list;
    int count;
    XTextProperty tp;
    if (!valid(d, w)) return NULL;
    if (XGetWindowProperty(d, w, XInternAtom(d, "_NET_WM_NAME", False), 0, 65536, False,
                           XInternAtom(d, "UTF8_STRING", False), &type, &fmt, &n, &after, &data) == Success
        && data && fmt == 8)
        s = strdup((char *)data);
    if (data) XFree(data);
    if (!s && XGetWMName(d, w, &tp)) {
        if (Xutf8TextPropertyToTextList(d, &tp, &list, &count) >= Success && count > 0) {
            s = strdup(list[0]);
            XFreeStringList(list);
        }
        if (tp.value) XFree(tp.value);
    }
    return s ? s : strdup("");
}

int GetWindowTextLengthA(void *hwnd)
{
    Display *d = begin();
    char *s = d ? title(d, (Window)(uintptr_t)hwnd) : NULL;
    end();
    int l = s ? (int)strlen(s) : 0;
    free(s);
    return l;
}

int GetWindowTextA(void *hwnd, char *buf, int max)
{
    if (!buf || max <= 0) return 0;
    Display *d = begin();
    char *s = d ? title(d, (Window)(uintptr_t)hwnd) : NULL;
    end();
    int l = s ? (int)strlen(s) : 0;
    if (l > max - 1) l = max - 1;
    if (s) memcpy(buf, s, l);
    buf[l] = 0;
    free(s);
    return l;
}

/* The process of the window's X client, from the X Resource extension; returns it also as
   the thread id (a Linux process's main thread has the process's id), 0 if unknown. */
unsigned GetWindowThreadProcessId(void *hwnd, unsigned *pid)
{
    Window w = (Window)(uintptr_t)hwnd;
    long num = 0, p = 0;
    XResClientIdValue *ids = NULL;
    Display *d = begin();
    if (d && valid(d, w)) {
        XResClientIdSpec spec = { w, XRES_CLIENT_ID_PID_MASK };
        if (XResQueryClientIds(d, 1, &spec, &num, &ids) == Success) {
            for (long i = 0; i < num; i++) {
                pid_t q = XResGetClientPid(&ids[i]);
                if (q > 0) p = q;
            }
            XResClientIdsDestroy(num, ids);
        }
    }
    end();
    if (pid) *pid = (unsigned)p;
    return (unsigned)p;
}

/* The window's rectangle on the screen with its border; for a client framed by a window
   manager, the frame's, as Windows counts the non-client area. */
int GetWindowRect(void *hwnd, int *r)
{
    Window w = (Window)(uintptr_t)hwnd, root, child;
    int x, y, ok = 0;
    unsigned gw, gh, bw, depth;
    Display *d = begin();
    if (d && r && valid(d, w)) {
        Window top = top_of(d, w);
        if (top && top != w && client_of(d, top, XInternAtom(d, "WM_STATE", True)) == w) w = top;
        if (XGetGeometry(d, w, &root, &x, &y, &gw, &gh, &bw, &depth) &&
            XTranslateCoordinates(d, w, root, 0, 0, &x, &y, &child)) {
            r[0] = x - bw; r[1] = y - bw;
            r[2] = x + gw + bw; r[3] = y + gh + bw;
            ok = 1;
        }
    }
    end();
    return ok;
}

/* ---- cursors ---- */

/* A cursor handle is the address of its slot here; the slot names the cursor. */
static char *cursors[4096];
static int ncursors;
static char *arrow;                                      /* the system arrow; NULL: default */

static void *new_cursor(const char *name)
{
    if (ncursors == 4096) return NULL;
    cursors[ncursors] = strdup(name);
    return &cursors[ncursors++];
}

/* A handle not made here (such as Mono's own Cursors.Default) counts as the default arrow. */
static const char *cursor_name(void *h)
{
    char **p = h;
    return p >= cursors && p < cursors + ncursors ? *p : "default";
}

void *LoadCursorFromFileA(const char *file)
{
    unsigned char h[6];
    void *c = NULL;
    FILE *f = file ? fopen(file, "rb") : NULL;
    if (!f) return NULL;
    /* a .cur file starts with reserved 0, type 2 (cursor), and at least one image */
    if (fread(h, 1, 6, f) == 6 && !h[0] && !h[1] && h[2] == 2 && !h[3] && (h[4] || h[5])) {
        pthread_mutex_lock(&lock);
        c = new_cursor(file);
        pthread_mutex_unlock(&lock);
    }
    fclose(f);
    return c;
}

void *CopyIcon(void *h)
{
    void *c = NULL;
    if (!h) return NULL;
    pthread_mutex_lock(&lock);
    c = new_cursor(cursor_name(h));
    pthread_mutex_unlock(&lock);
    return c;
}

int SetSystemCursor(void *h, unsigned id)
{
    if (!h || id != 32512) return 0;                 /* only OCR_NORMAL, the arrow, is kept */
    pthread_mutex_lock(&lock);
    const char *name = cursor_name(h);
    if (strcmp(arrow ? arrow : "default", name)) {
        const char *log = getenv("SYSTEM_CURSOR_LOG");
        FILE *f = log && *log ? fopen(log, "a") : NULL;
        free(arrow);
        arrow = strdup(name);
        printf("system arrow cursor: %s\n", arrow);
        fflush(stdout);
        if (f) { fprintf(f, "system arrow cursor: %s\n", arrow); fclose(f); }
    }
    pthread_mutex_unlock(&lock);
    return 1;
}
