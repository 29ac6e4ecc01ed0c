/* Stand-in for Windows' user32 caret calls that MainForm declares (CreateCaret, SetCaretPos,
 * ShowCaret, DestroyCaret). Mono has no user32; this libuser32.so answers each call with
 * success and draws no caret.
 * Build: gcc -shared -fPIC -o libuser32.so user32.c */
#include <stdint.h>

int CreateCaret(void *hwnd, void *bitmap, int width, int height) { return 1; }
int SetCaretPos(int x, int y) { return 1; }
int ShowCaret(void *hwnd) { return 1; }
int64_t DestroyCaret(void) { return 1; }
