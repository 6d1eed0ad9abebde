/*
 * Stand-in for a serial line's modem-control lines, for the stand-in board only.
 * Mono's SerialPort.Open sets DTR and RTS with TIOCMBIS/TIOCMBIC and reads them with TIOCMGET; a
 * pseudo-terminal refuses these with ENOTTY, so the port could not be opened on the pty pair
 * that socat makes. Preloaded (LD_PRELOAD), this answers those ioctls from a per-process copy of
 * the line states wherever the device refuses them, and passes every other call through.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, request);
    int *arg = va_arg(ap, int *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    if (result == 0 || errno != ENOTTY)
        return result;
    switch (request) {
    case TIOCMBIS: lines |= *arg; return 0;
    case TIOCMBIC: lines &= ~*arg; return 0;
    case TIOCMSET: lines = *arg; return 0;
    case TIOCMGET: *arg = lines; return 0;
    }
    return result;
}
