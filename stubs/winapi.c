/*
 * STAND-IN for two Windows DLLs and for the modem lines of a real serial port.
 *
 * Built by src/LoudnessUtilitySoftware.vbproj (gcc) as libwinmm.so and libkernel32.so, where Mono looks
 * for the winmm.dll and kernel32.dll that SerialPortManager declares:
 *   timeGetTime - milliseconds from a monotonic clock;
 *   Sleep       - sleeps that many milliseconds.
 *
 * The same library, given to the program as LD_PRELOAD, makes the pseudo-terminal of the stand-in cable
 * take what a real port takes:
 *   the modem lines - Mono's SerialPort.Open sets DTR and RTS with the TIOCM* ioctls, which a
 *     pseudo-terminal refuses with ENOTTY; here they succeed;
 *   parity - a pseudo-terminal drops the parity bit, and glibc's tcsetattr then reports EINVAL although
 *     the other settings were applied, so a port closed and opened again cannot be opened; here that
 *     succeeds too. Pseudo-terminals are the devices with majors 136 to 143.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>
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

int tcsetattr(int fd, int actions, const struct termios *settings)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    struct stat device;
    int result;

    if (real_tcsetattr == NULL)
        real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    result = real_tcsetattr(fd, actions, settings);
    if (result == -1 && errno == EINVAL && fstat(fd, &device) == 0 && S_ISCHR(device.st_mode) &&
        major(device.st_rdev) >= 136 && major(device.st_rdev) <= 143)
        return 0;
    return result;
}
