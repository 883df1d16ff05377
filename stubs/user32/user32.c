/*
 * Stand-in for the two Win32 calls of the menu (006_BT4MENU/src/BT4Menu.vb:71-72) under Mono.
 * Mono loads it beside the program as libUSER32.DLL.so.  X11 windows under Mono have no Win32
 * system menu, so GetSystemMenu hands back the window handle as the menu handle and RemoveMenu
 * reports success: the close box stays, and BT4Menu's own close handling still applies.
 */
#include <stdint.h>

intptr_t GetSystemMenu(intptr_t hWnd, int bRevert)
{
    (void)bRevert;
    return hWnd;
}

int RemoveMenu(intptr_t hMenu, int nPosition, int wFlags)
{
    (void)nPosition;
    (void)wFlags;
    return hMenu != 0;
}
