/* STAND-IN for Windows' window functions (user32.dll), built into libuser32.so, which Mono finds
   beside an assembly that imports "user32.dll". There are no Windows windows here: FindWindow finds
   none (0), and SetParent, MoveWindow and SetWindowPos do nothing and report success. */
int FindWindow(const char *className, const char *windowName) { return 0; }
int SetParent(int child, int newParent) { return 1; }
int MoveWindow(int window, int x, int y, int width, int height, int repaint) { return 1; }
int SetWindowPos(int window, int insertAfter, int x, int y, int cx, int cy, unsigned int flags) { return 1; }
