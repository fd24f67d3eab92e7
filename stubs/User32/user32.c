/*
 * Stand-in for the user32.dll functions that the program's own code imports (011 CalculatorBox:
 * GetWindowRect, GetClientRect). Under Mono a control's Handle is its X11 window, so each call asks
 * the X server (Xlib, on a connection of its own to $DISPLAY) for that window's real rectangle:
 * GetWindowRect in screen coordinates, GetClientRect from (0,0). A window the server does not know
 * gives an empty rectangle and 0.
 * 011's DramelioWindows.csproj builds it with gcc (-lX11; Debian: libx11-dev) into libuser32.so
 * beside its assembly, where Mono finds it for "user32.dll".
 */
#include <string.h>
#include <X11/Xlib.h>

typedef struct { int left, top, right, bottom; } RECT;

static Display *display;

static int WindowRect(void *hWnd, RECT *lpRect, int screen)
{
	XWindowAttributes a;
	Window child;
	int x = 0, y = 0;

	memset(lpRect, 0, sizeof(RECT));
	if (!display) display = XOpenDisplay(NULL);
	if (!display || !hWnd || !XGetWindowAttributes(display, (Window)hWnd, &a)) return 0;
	if (screen && !XTranslateCoordinates(display, (Window)hWnd, a.root, 0, 0, &x, &y, &child)) return 0;
	lpRect->left = x;
	lpRect->top = y;
	lpRect->right = x + a.width;
	lpRect->bottom = y + a.height;
	return 1;
}

int GetWindowRect(void *hWnd, RECT *lpRect) { return WindowRect(hWnd, lpRect, 1); }
int GetClientRect(void *hWnd, RECT *lpRect) { return WindowRect(hWnd, lpRect, 0); }
