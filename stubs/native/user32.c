/* Stands in for the user32.dll window calls that Cytevel Declares (GetWindowLong, SetWindowLong,
 * SetWindowPos, GetSystemMenu, EnableMenuItem, FindWindowA, SetWindowTextA, HideCaret). Under
 * Mono the forms are not Win32 windows, so these answer as a window manager that takes each
 * request and ignores it: no styles are kept, no other window is found, no caret is owned.
 * Mapped by <dllmap> in App.config. */
#include <stdint.h>

/* No style bits are kept for any window. */
int GetWindowLong(void *hWnd, int nIndex) { (void)hWnd; (void)nIndex; return 0; }

/* Returns the previous value, which is always 0 here. */
int SetWindowLong(void *hWnd, int nIndex, int dwNewLong)
{
    (void)hWnd; (void)nIndex; (void)dwNewLong;
    return 0;
}

/* Reports success; position, size and z-order stay as the form itself has them. */
intptr_t SetWindowPos(intptr_t hWnd, intptr_t hWndInsertAfter, intptr_t x, intptr_t y,
                      intptr_t cx, intptr_t cy, intptr_t wFlags)
{
    (void)hWnd; (void)hWndInsertAfter; (void)x; (void)y; (void)cx; (void)cy; (void)wFlags;
    return 1;
}

/* The window stands for its own system menu. */
int GetSystemMenu(int hWnd, int bRevert) { (void)bRevert; return hWnd; }

/* Returns the item's previous state: enabled (MF_ENABLED), as it stays. */
int EnableMenuItem(int hMenu, int uIDEnableItem, int uEnable)
{
    (void)hMenu; (void)uIDEnableItem; (void)uEnable;
    return 0;
}

/* No other program's window is found. */
intptr_t FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    (void)lpClassName; (void)lpWindowName;
    return 0;
}

intptr_t SetWindowTextA(intptr_t hWnd, const char *lpString) { (void)hWnd; (void)lpString; return 1; }

/* The window does not own a caret, so there is none to hide. */
int HideCaret(void *hWnd) { (void)hWnd; return 0; }
