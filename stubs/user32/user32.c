/* Stand-in for Windows' user32 under Mono: only the entry points BigType calls, done with Xlib.
 * The keyboard hook listens to the X server's key events with the RECORD extension; X has no
 * caret, so the caret is taken at the mouse pointer in the window holding the keyboard focus.
 * Build: gcc -shared -fPIC -o libuser32.so user32.c -lX11 -lXtst -lpthread */
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <X11/Xlib.h>
#include <X11/XKBlib.h>
#include <X11/keysym.h>
#include <X11/extensions/record.h>

#define WH_KEYBOARD_LL 13
#define HC_ACTION 0
#define WM_KEYDOWN 0x100
#define WM_KEYUP 0x101

typedef intptr_t (*HOOKPROC)(int nCode, uintptr_t wParam, intptr_t lParam);
typedef struct { uint32_t vkCode, scanCode, flags, time; uintptr_t dwExtraInfo; } KBDLLHOOKSTRUCT;
typedef struct { int32_t left, top, right, bottom; } RECT;
typedef struct {
    uint32_t cbSize, flags;
    void *hwndActive, *hwndFocus, *hwndCapture, *hwndMenuOwner, *hwndMoveSize, *hwndCaret;
    RECT rcCaret;
} GUITHREADINFO;
typedef struct { int32_t x, y; } POINT;

typedef struct {
    HOOKPROC volatile proc;
    Display *ctrl;
    XRecordContext context;
} Hook;

typedef struct {
    HOOKPROC proc;
    uintptr_t message;
    KBDLLHOOKSTRUCT key;
} Call;

/* Keys other than letters and digits: keysym, Windows virtual-key code, character typed on a US layout. */
static const struct { KeySym sym; unsigned vk, ch; } keys[] = {
    {XK_space, 0x20, ' '}, {XK_Return, 0x0D, 13}, {XK_Tab, 0x09, 9}, {XK_Escape, 0x1B, 27},
    {XK_BackSpace, 0x08, 8}, {XK_Shift_L, 0xA0, 0}, {XK_Shift_R, 0xA1, 0}, {XK_Left, 0x25, 0},
    {XK_Up, 0x26, 0}, {XK_Right, 0x27, 0}, {XK_Down, 0x28, 0}, {XK_semicolon, 0xBA, ';'},
    {XK_equal, 0xBB, '='}, {XK_comma, 0xBC, ','}, {XK_minus, 0xBD, '-'}, {XK_period, 0xBE, '.'},
    {XK_slash, 0xBF, '/'}, {XK_grave, 0xC0, '`'}, {XK_bracketleft, 0xDB, '['},
    {XK_backslash, 0xDC, '\\'}, {XK_bracketright, 0xDD, ']'}, {XK_apostrophe, 0xDE, '\''},
};
#define NKEYS (sizeof keys / sizeof keys[0])

/* Xlib connections are not shared between threads: each thread opens its own. */
static Display *display(void)
{
    static __thread Display *d;
    if (!d)
        d = XOpenDisplay(NULL);
    return d;
}

static unsigned virtual_key(KeySym sym)
{
    if (sym >= XK_a && sym <= XK_z)
        return sym - XK_a + 'A';
    if ((sym >= XK_A && sym <= XK_Z) || (sym >= XK_0 && sym <= XK_9))
        return sym;
    for (unsigned i = 0; i < NKEYS; i++)
        if (keys[i].sym == sym)
            return keys[i].vk;
    return 0;
}

static void *call_proc(void *arg)
{
    Call *call = arg;
    call->proc(HC_ACTION, call->message, (intptr_t)&call->key);
    return NULL;
}

/* The procedure is called on a thread that ends with the call: Mono waits at exit for any
 * thread that has run managed code and still lives, as the recording thread always does. */
static void record_key(XPointer closure, XRecordInterceptData *data)
{
    Hook *hook = (Hook *)closure;
    Call call = {hook->proc};
    pthread_t thread;
    if (data->category == XRecordFromServer && call.proc) {
        int type = data->data[0] & 0x7F;
        call.message = type == KeyPress ? WM_KEYDOWN : WM_KEYUP;
        call.key.vkCode = virtual_key(XkbKeycodeToKeysym(hook->ctrl, data->data[1], 0, 0));
        call.key.scanCode = data->data[1];
        if (call.key.vkCode && (type == KeyPress || type == KeyRelease) &&
            !pthread_create(&thread, NULL, call_proc, &call))
            pthread_join(thread, NULL);
    }
    XRecordFreeData(data);
}

static void *record_keys(void *arg)
{
    Hook *hook = arg;
    XRecordClientSpec clients = XRecordAllClients;
    XRecordRange *range = XRecordAllocRange();
    hook->ctrl = display();
    Display *data = XOpenDisplay(NULL);
    if (!hook->ctrl || !data || !range)
        return NULL;
    range->device_events.first = KeyPress;
    range->device_events.last = KeyRelease;
    hook->context = XRecordCreateContext(hook->ctrl, 0, &clients, 1, &range, 1);
    XSync(hook->ctrl, False);
    XRecordEnableContext(data, hook->context, record_key, (XPointer)hook);
    return NULL;
}

void *SetWindowsHookEx(int idHook, HOOKPROC proc, void *hMod, uint32_t threadId)
{
    pthread_t thread;
    Hook *hook;
    if (idHook != WH_KEYBOARD_LL || !proc || !(hook = calloc(1, sizeof *hook)))
        return NULL;
    hook->proc = proc;
    if (pthread_create(&thread, NULL, record_keys, hook)) {
        free(hook);
        return NULL;
    }
    pthread_detach(thread);
    return hook;
}

intptr_t CallNextHookEx(void *hook, int nCode, uintptr_t wParam, intptr_t lParam)
{
    return 0;
}

int UnhookWindowsHookEx(void *handle)
{
    Hook *hook = handle;
    if (!hook)
        return 0;
    hook->proc = NULL;
    if (hook->context && display()) {
        XRecordDisableContext(display(), hook->context);
        XFlush(display());
    }
    return 1;
}

/* Map type 2 gives the character a virtual key types, or 0 for a key that types none. */
unsigned MapVirtualKey(unsigned code, unsigned mapType)
{
    if (mapType != 2)
        return 0;
    if ((code >= 'A' && code <= 'Z') || (code >= '0' && code <= '9'))
        return code;
    for (unsigned i = 0; i < NKEYS; i++)
        if (keys[i].vk == code)
            return keys[i].ch;
    return 0;
}

int GetGUIThreadInfo(uint32_t threadId, GUITHREADINFO *info)
{
    Display *d = display();
    Window focus, root, child;
    int revert, rootX, rootY, x, y;
    unsigned mask;
    if (!d || info->cbSize != sizeof *info)
        return 0;
    XGetInputFocus(d, &focus, &revert);
    if (focus == None || focus == PointerRoot)
        focus = DefaultRootWindow(d);
    XQueryPointer(d, focus, &root, &child, &rootX, &rootY, &x, &y, &mask);
    /* Keys that reach the bare desktop (the root window, no window under the pointer) have no caret. */
    if (focus == root && child == None) {
        info->hwndFocus = info->hwndCaret = NULL;
        info->rcCaret = (RECT){0, 0, 0, 0};
        return 1;
    }
    info->hwndFocus = info->hwndCaret = (void *)focus;
    info->rcCaret = (RECT){x, y - 8, x + 1, y + 8};
    return 1;
}

int ClientToScreen(void *hwnd, POINT *point)
{
    Display *d = display();
    Window child;
    return d && XTranslateCoordinates(d, (Window)hwnd, DefaultRootWindow(d), point->x, point->y,
                                      &point->x, &point->y, &child);
}
