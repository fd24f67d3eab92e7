/*
 * Stand-in for the user32.dll functions that the program's own code imports (011 CalculatorBox:
 * GetWindowRect, GetClientRect). Mono's windows have no Win32 handles behind them, so each call
 * does nothing but clear the rectangle and report success (nonzero).
 * 011's DramelioWindows.csproj builds it with gcc into libuser32.so beside its assembly, where
 * Mono finds it for "user32.dll".
 */
#include <string.h>

typedef struct { int left, top, right, bottom; } RECT;

int GetWindowRect(void *hWnd, RECT *lpRect) { memset(lpRect, 0, sizeof(RECT)); return 1; }
int GetClientRect(void *hWnd, RECT *lpRect) { memset(lpRect, 0, sizeof(RECT)); return 1; }
