/*
 * Modem-line shim, a stand-in for the modem lines of a real serial port: loaded with LD_PRELOAD
 * into the mono process, it lets Mono's SerialPort open a pty (which socat links as COM<n>).
 * SerialPort.Open sets DTR and RTS with TIOCMGET/TIOCMSET, which a pty refuses with ENOTTY;
 * when the real ioctl fails so on one of the four modem-line requests, this answers success.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int r;

    va_start(ap, req);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    r = real(fd, req, arg);
    if (r < 0 && (errno == ENOTTY || errno == EINVAL) &&
        (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)) {
        if (req == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return r;
}
