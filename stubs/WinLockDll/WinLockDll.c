/*
 * Stand-in for WinLockDll.dll, the Windows kiosk lock-down library that 013 PRINOZO
 * (My/MyApplication.vb) calls at start and close. There is no Windows shell here to lock, so
 * each function declared there does nothing and returns TRUE (success).
 * Built by build.sh into libWinLockDll.so, which Mono finds for "WinLockDll.dll" when it lies
 * beside the calling assembly (or on LD_LIBRARY_PATH).
 */
#include <stdint.h>

#define OK 1

int AltTab1_Enable_Disable(int bEnableDisable) { return OK; }
int AltTab2_Enable_Disable(int64_t hWnd, int bEnableDisable) { return OK; }
int StartButton_Show_Hide(int bShowHide) { return OK; }
int Taskbar_Show_Hide(int bShowHide) { return OK; }
int TaskManager_Enable_Disable(int bEnableDisable) { return OK; }
int TaskSwitching_Enable_Disable(int bEnableDisable) { return OK; }
int Clock_Show_Hide(int bShowHide) { return OK; }
int CtrlAltDel_Enable_Disable(int bEnableDisable) { return OK; }
int Desktop_Show_Hide(int bShowHide) { return OK; }
int Keys_Enable_Disable(int bEnableDisable) { return OK; }
int Process_Desktop(const char *szDesktopName, const char *szPath) { return OK; }
