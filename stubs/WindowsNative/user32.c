/* Stand-in for Windows' user32.dll under Mono on Linux: the entry points the program declares
   (LoadKeyboardLayout, window styles, layered/animated windows, SendMessage, mouse_event).
   Mono's windows are X11 windows, which these calls cannot reach; each call is accepted and
   answers as Windows does for a window that has no such state. Window longs set through
   SetWindowLong read back through GetWindowLong. Built as libuser32.so (see WindowsNative.csproj). */
#include <stdint.h>

#define SLOTS 256
static struct { intptr_t hwnd; int index; int value; } longs[SLOTS];
static int used;

static int *slot(intptr_t hwnd, int index, int create)
{
    for (int i = 0; i < used; i++)
        if (longs[i].hwnd == hwnd && longs[i].index == index) return &longs[i].value;
    if (!create) return 0;
    int i = used < SLOTS ? used++ : (int)((uintptr_t)hwnd % SLOTS);
    longs[i].hwnd = hwnd; longs[i].index = index; longs[i].value = 0;
    return &longs[i].value;
}

int GetWindowLongA(intptr_t hwnd, int index) { int *v = slot(hwnd, index, 0); return v ? *v : 0; }
int GetWindowLong(intptr_t hwnd, int index) { return GetWindowLongA(hwnd, index); }

/* Returns the previous value, as Windows does. */
int SetWindowLongA(intptr_t hwnd, int index, int value)
{
    int *v = slot(hwnd, index, 1), old = *v;
    *v = value;
    return old;
}
int SetWindowLong(intptr_t hwnd, int index, int value) { return SetWindowLongA(hwnd, index, value); }

int SetWindowPos(intptr_t hwnd, intptr_t after, int x, int y, int cx, int cy, unsigned flags) { return 1; }
int SendMessageA(intptr_t hwnd, int msg, int wparam, intptr_t lparam) { return 0; }
int SetLayeredWindowAttributes(intptr_t hwnd, int key, unsigned char alpha, int flags) { return 1; }
int AnimateWindow(intptr_t hwnd, int time, int flags) { return 1; }
intptr_t GetForegroundWindow(void) { return 0; }

int GetWindowThreadProcessId(intptr_t hwnd, int *pid)
{
    if (pid) *pid = 0;
    return 0;
}

/* The keyboard layout is the X server's; the requested one is not loaded (0, as on failure). */
int LoadKeyboardLayoutA(const char *klid, int flags) { return 0; }

void mouse_event(int64_t flags, int64_t dx, int64_t dy, int64_t buttons, int64_t extra) { }
