/* Stand-in for the Windows user32 call GetAsyncKeyState, the one user32 function the program calls
   (frmMatrBit's colour sampler). Mono loads it as libuser32.so beside LEDToo6.exe. It answers from the
   X server: mouse buttons (VK_LBUTTON 1, VK_RBUTTON 2, VK_MBUTTON 4) from XQueryPointer's button mask,
   other keys from XQueryKeymap; 0x8000 when down, 0 when up or unknown. vkey is an int, as in Windows. */
#include <X11/Xlib.h>
#include <X11/keysym.h>

int GetAsyncKeyState(int vkey) {
    static Display *d;
    if (!d && !(d = XOpenDisplay(NULL))) return 0;
    if (vkey == 1 || vkey == 2 || vkey == 4) {
        Window r, c; int rx, ry, wx, wy; unsigned int m;
        XQueryPointer(d, DefaultRootWindow(d), &r, &c, &rx, &ry, &wx, &wy, &m);
        return (m & (vkey == 1 ? Button1Mask : vkey == 2 ? Button3Mask : Button2Mask)) ? 0x8000 : 0;
    }
    KeySym s = vkey == 0x0D ? XK_Return : vkey == 0x1B ? XK_Escape : vkey == 0x10 ? XK_Shift_L :
               vkey == 0x11 ? XK_Control_L : vkey == 0x12 ? XK_Alt_L :
               (vkey == 0x20 || (vkey >= 0x30 && vkey <= 0x39) || (vkey >= 0x41 && vkey <= 0x5A)) ? vkey : 0;
    KeyCode k = s ? XKeysymToKeycode(d, s) : 0;
    char keys[32];
    if (!k) return 0;
    XQueryKeymap(d, keys);
    return (keys[k / 8] & (1 << (k % 8))) ? 0x8000 : 0;
}
