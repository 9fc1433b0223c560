/* Stand-in for user32's GetAsyncKeyState, which Mono loads as libuser32.so from the program's folder.
   It reads the X server's keyboard: 0x8000 while the key is down, 0 while it is up. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

int GetAsyncKeyState(int key)
{
    static Display *display;
    char keys[32];
    KeySym sym;
    KeyCode code;

    switch (key) {
    case 19: sym = XK_Pause; break;
    case 27: sym = XK_Escape; break;
    case 36: sym = XK_Home; break;
    case 44: sym = XK_Print; break;
    default: return 0;
    }
    if (!display && !(display = XOpenDisplay(NULL)))
        return 0;
    code = XKeysymToKeycode(display, sym);
    XQueryKeymap(display, keys);
    return code && (keys[code / 8] & (1 << (code % 8))) ? 0x8000 : 0;
}
