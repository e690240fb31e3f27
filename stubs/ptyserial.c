/* Stand-in for a serial port's modem lines. Mono's SerialPort.Open sets RTS and DTR, and a pty
   has no modem lines: its TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC answer ENOTTY. Preloaded
   (LD_PRELOAD), this library answers those four requests with success (no lines set) where the
   real ioctl says ENOTTY, so the program can open the pty that stands in for the meter's line. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int r;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    r = real_ioctl(fd, request, arg);
    if (r == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        return 0;
    }
    return r;
}
