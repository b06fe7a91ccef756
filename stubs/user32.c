/* Stand-in for the Windows library user32.dll, which this machine lacks: the two calls that
   Form1.t_Tick makes to keep the monitor on, FindWindow and SendMessage. They do nothing and
   return 0. Built with gcc as libuser32.DLL.so, which Mono loads for "user32.DLL". */
void *FindWindow(const char *lpClassName, const char *lpWindowName) { return 0; }

int SendMessage(void *hWnd, int wMsg, int wParam, int lParam) { return 0; }
