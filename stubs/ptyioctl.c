/* Stand-in for a serial port's driver, on a pty made by socat; not a driver. Preloaded with
 * LD_PRELOAD, it answers TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC, which Mono's SerialPort
 * calls on Open and on RtsEnable and which a pty refuses, by keeping the line bits in memory.
 * Mono's ReadExisting with no input waiting polls for input without end, where a Windows
 * serial port returns an empty string: an endless poll for input on a tty with nothing waiting
 * returns at once, so the zero-length read that follows gives nothing. Every other call passes
 * on to the C library. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines;

static int next_ioctl(int fd, unsigned long request, void *arg)
{
    static int (*next)(int, unsigned long, ...);

    if (!next)
        next = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    return next(fd, request, arg);
}

int ioctl(int fd, unsigned long request, ...)
{
    va_list ap;
    void *arg;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    switch (request) {
    case TIOCMGET: *(int *)arg = lines; return 0;
    case TIOCMSET: lines = *(int *)arg; return 0;
    case TIOCMBIS: lines |= *(int *)arg; return 0;
    case TIOCMBIC: lines &= ~*(int *)arg; return 0;
    }
    return next_ioctl(fd, request, arg);
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*next)(struct pollfd *, nfds_t, int);
    int waiting;

    if (nfds == 1 && timeout < 0 && (fds->events & POLLIN) && isatty(fds->fd)
        && next_ioctl(fds->fd, FIONREAD, &waiting) == 0 && waiting == 0) {
        fds->revents = POLLIN;
        return 1;
    }
    if (!next)
        next = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    return next(fds, nfds, timeout);
}
