/* LD_PRELOAD shim for running PelmeNo (under Mono) against the sensor stand-in on a
   pseudo-terminal. Mono's SerialPort sets DTR/RTS when opening a port, which a pseudo-terminal
   refuses; this makes the modem-line ioctls TIOCMBIS, TIOCMBIC, TIOCMSET and TIOCMGET succeed
   there and changes nothing else. Built and loaded by sensor.sh. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, request, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL) && (request == TIOCMBIS ||
        request == TIOCMBIC || request == TIOCMSET || request == TIOCMGET)) {
        if (request == TIOCMGET)
            *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        return 0;
    }
    return r;
}
