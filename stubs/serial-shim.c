/* Stand-in for the serial cable's modem lines (not part of the program).
 * socat's pseudo-terminals have no DTR/RTS lines, so their TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC
 * ioctls fail and Mono's SerialPort.Open gives up. Loaded with LD_PRELOAD, this lets those four
 * succeed where the device refuses them (TIOCMGET then reads no line set); every other ioctl is
 * passed on unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int rc;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    rc = real_ioctl(fd, request, arg);
    if (rc < 0 && (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return rc;
}
