/* Stand-in for a serial port's modem lines and parity. Mono's SerialPort.Open sets RTS and DTR,
   and a pty has no modem lines: its TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC answer ENOTTY.
   Preloaded (LD_PRELOAD), this library answers those four requests with success (no lines set)
   where the real ioctl says ENOTTY, so the program can open the pty that stands in for the
   meter's line. A pty carries no parity bit either, and this machine's ptys answer EINVAL to
   tcsetattr with PARENB when it is asked for again or without CLOCAL: where the real tcsetattr
   fails so, the same settings are set again without PARENB and PARODD. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>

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

int tcsetattr(int fd, int actions, const struct termios *t)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    struct termios plain;
    int r;

    if (!real_tcsetattr)
        real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    r = real_tcsetattr(fd, actions, t);
    if (r == -1 && errno == EINVAL && (t->c_cflag & PARENB)) {
        plain = *t;
        plain.c_cflag &= ~(PARENB | PARODD);
        return real_tcsetattr(fd, actions, &plain);
    }
    return r;
}
