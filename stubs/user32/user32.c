/*
 * Stand-in for Windows' user32.dll, the functions the add-in calls through
 * Declare ... Lib "USER32" (modOutlook.FindWindow Alias "FindWindowA", modSchdl.SetForegroundWindow).
 * Mono looks the library up as libUSER32.so (case-sensitive): build.sh makes it.
 *
 * There are no Win32 top-level windows here (no Outlook "rctrl_renwnd32", no Word "OpusApp"), so these
 * answer as Windows does when no such window exists: FindWindowA finds none and returns NULL (0), and
 * SetForegroundWindow of a handle that names no window returns FALSE (0).
 */
#include <stddef.h>

typedef int BOOL;
typedef void *HWND;

/* Win32 FindWindowA: the handle of the top-level window with this class and title, NULL if there is none. */
HWND FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    (void)lpClassName;
    (void)lpWindowName;
    return NULL; /* no top-level window exists here */
}

/* Win32 SetForegroundWindow: FALSE when the window was not brought to the foreground. */
BOOL SetForegroundWindow(HWND hWnd)
{
    (void)hWnd;
    return 0; /* FindWindowA hands out no handles, so hWnd names no window */
}
