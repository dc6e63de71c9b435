/* Stands in for the modem-control lines of a real serial port. Mono's SerialPort reads and sets
 * DTR/RTS/CD with the TIOCM* ioctls, which a pseudo-terminal refuses (ENOTTY). Preloaded
 * (LD_PRELOAD), this shim answers those four ioctls on a terminal with success: TIOCMGET gives the
 * lines last set plus CTS and DSR (CD stays low); everything else goes to the real ioctl. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines;

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r != -1 || errno != ENOTTY || !isatty(fd))
        return r;
    switch (req) {
    case TIOCMGET: *(int *)arg = lines | TIOCM_CTS | TIOCM_DSR; return 0;
    case TIOCMSET: lines = *(int *)arg; return 0;
    case TIOCMBIS: lines |= *(int *)arg; return 0;
    case TIOCMBIC: lines &= ~*(int *)arg; return 0;
    }
    errno = ENOTTY;
    return -1;
}
