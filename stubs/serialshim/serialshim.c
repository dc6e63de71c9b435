/* Stands in for a real serial port's driver where Mono's SerialPort meets a pseudo-terminal. Preloaded
 * (LD_PRELOAD) for the program:
 * - the modem-line ioctls TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC, which a pty refuses (ENOTTY), succeed on a
 *   terminal: TIOCMGET gives the lines last set plus CTS and DSR (CD stays low);
 * - Mono's SerialPort.Read waits for data before reading even when asked for 0 bytes (.NET returns at once), so
 *   a wait without limit for input on one terminal returns at once: a read of 0 bytes gives 0, a longer one
 *   finds what has come or nothing (the port is non-blocking).
 * Everything else goes to the real calls. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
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

int poll(struct pollfd *fds, nfds_t n, int timeout)
{
    static int (*real)(struct pollfd *, nfds_t, int);
    if (!real)
        real = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (n != 1 || timeout >= 0 || fds->events != POLLIN || !isatty(fds->fd))
        return real(fds, n, timeout);
    int r = real(fds, n, 0);
    if (r == 0)
        fds->revents = POLLIN, r = 1;
    return r;
}
