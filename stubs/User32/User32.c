/* Stand-in for the two Windows User32 calls that FrmVehicles declares: there are no
   native windows to find here, so FindWindow finds none and SetForegroundWindow does nothing. */
int FindWindow(const char *className, const char *windowName) { return 0; }
int SetForegroundWindow(int hWnd) { return 0; }
