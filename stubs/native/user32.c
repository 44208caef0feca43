/* Stand-in for Windows user32.dll, which Mono does not have: only GetLastInputInfo, which
   clsIdle calls. The last input is read from the X server's idle time (XScreenSaver extension)
   and given in CLOCK_MONOTONIC milliseconds, the clock of Mono's Environment.TickCount. */
#include <stdint.h>
#include <time.h>
#include <X11/Xlib.h>
#include <X11/extensions/scrnsaver.h>

typedef struct { uint32_t cbSize; uint32_t dwTime; } LASTINPUTINFO;

int GetLastInputInfo(LASTINPUTINFO *plii)
{
    static Display *display;
    static XScreenSaverInfo *info;
    struct timespec now;

    if (!display && !(display = XOpenDisplay(NULL)))
        return 0;
    if (!info && !(info = XScreenSaverAllocInfo()))
        return 0;
    if (!XScreenSaverQueryInfo(display, DefaultRootWindow(display), info))
        return 0;
    clock_gettime(CLOCK_MONOTONIC, &now);
    plii->dwTime = (uint32_t)((uint64_t)now.tv_sec * 1000 + now.tv_nsec / 1000000 - info->idle);
    return 1;
}
