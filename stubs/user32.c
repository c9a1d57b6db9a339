/* Stand-in for user32.dll's FlashWindow, which Main.vb declares and which
 * exists only on Windows. Mono loads this library as "user32.dll" when it is
 * built as libuser32.so and found on LD_LIBRARY_PATH or beside USBEye.exe.
 * Each call writes one line to standard error, so a flash can be seen. */
#include <stdio.h>

int FlashWindow(int hwnd, int bInvert)
{
    fprintf(stderr, "FlashWindow hwnd=%d invert=%d\n", hwnd, bInvert);
    fflush(stderr);
    return 0;
}
