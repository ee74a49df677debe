/* Stand-in for the parts of Windows' user32 that Password.NET declares.
 * GetSystemMenu and EnableMenuItem: there is no system menu under X, so they only answer.
 * GetAsyncKeyState: read for real from the X server's keyboard (XQueryKeymap), with Windows'
 * bits: 0x8000 while the key is down, 0x8001 on the first call that sees it down. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

#define VK_CONTROL 0x11

static Display *display;
static unsigned char seen[256];

int GetSystemMenu(int hwnd, int bRevert) { return hwnd; }

int EnableMenuItem(int hMenu, int wIDEnableItem, int wEnable) { return 0; }

static int is_down(const char keys[32], KeySym sym)
{
    KeyCode code = XKeysymToKeycode(display, sym);
    return code != 0 && (keys[code / 8] & (1 << (code % 8)));
}

static int key_down(const char keys[32], int vKey)
{
    if (vKey == VK_CONTROL)
        return is_down(keys, XK_Control_L) || is_down(keys, XK_Control_R);
    if (vKey >= 'A' && vKey <= 'Z')
        return is_down(keys, XK_a + (vKey - 'A'));
    return 0;
}

short GetAsyncKeyState(int vKey)
{
    char keys[32];
    int k;

    if (vKey < 0 || vKey > 255) return 0;
    if (!display && !(display = XOpenDisplay(NULL))) return 0;
    XQueryKeymap(display, keys);
    /* A key seen up at any call is pressed anew when it next goes down. */
    for (k = 0; k < 256; k++)
        if (seen[k] && !key_down(keys, k)) seen[k] = 0;
    if (!key_down(keys, vKey)) return 0;
    if (seen[vKey]) return (short)0x8000;
    seen[vKey] = 1;
    return (short)0x8001;
}
