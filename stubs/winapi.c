/*
 * STAND-IN for two Windows DLLs and for the modem lines of a real serial port.
 *
 * Built by src/LoudnessUtilitySoftware.vbproj (gcc) as libwinmm.so and libkernel32.so, where Mono looks
 * for the winmm.dll and kernel32.dll that SerialPortManager declares:
 *   timeGetTime - milliseconds from a monotonic clock;
 *   Sleep       - sleeps that many milliseconds.
 *
 * The same library, given to the program as LD_PRELOAD, stands in for the modem lines: Mono's
 * SerialPort.Open sets DTR and RTS with the TIOCM* ioctls, which a pseudo-terminal (the stand-in cable)
 * refuses. Where the real ioctl refuses one of those with ENOTTY, it succeeds here, as on a real port.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <time.h>

unsigned int timeGetTime(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (unsigned int)(now.tv_sec * 1000 + now.tv_nsec / 1000000);
}

void Sleep(unsigned int milliseconds)
{
    struct timespec wait = { milliseconds / 1000, (long)(milliseconds % 1000) * 1000000 };
    nanosleep(&wait, NULL);
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    void *argument;
    int result;

    va_start(args, request);
    argument = va_arg(args, void *);
    va_end(args);
    if (real_ioctl == NULL)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, argument);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMBIS || request == TIOCMBIC || request == TIOCMSET || request == TIOCMGET)) {
        if (request == TIOCMGET)
            *(int *)argument = 0;
        return 0;
    }
    return result;
}
