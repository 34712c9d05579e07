/* Stand-in for Windows' user32.dll, which this machine lacks. The build makes it into
 * libuser32.so beside AntiGlare.exe, where Mono looks for "user32". It holds the entry points
 * that the program's reachable code calls (mouse_event, used to pass a click through the
 * overlay); each call is logged to stderr and does nothing else. */
#include <stdio.h>

void mouse_event(int dwFlags, int dx, int dy, int cButtons, int dwExtraInfo)
{
    fprintf(stderr, "user32 stand-in: mouse_event %d %d %d %d %d\n", dwFlags, dx, dy, cButtons, dwExtraInfo);
    fflush(stderr);
}
