/* Part of the modem stand-in, loaded into the program with LD_PRELOAD, for two ways in which Mono's SerialPort differs
   from the Windows one the program was written for:
   - it sets DTR/RTS with the modem-control ioctls, which a pseudo-terminal refuses (ENOTTY): those four are answered
     with success when the real call refuses them;
   - its ReadExisting with nothing to read waits (an endless poll) for data instead of returning "": an endless poll on
     a terminal with nothing to read is answered at once as readable, so the zero-byte read that follows gives "". */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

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
    if (r == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return r;
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real)(struct pollfd *, nfds_t, int);
    if (!real)
        real = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds == 1 && timeout < 0 && fds[0].events == POLLIN && isatty(fds[0].fd)) {
        int r = real(fds, nfds, 0);
        if (r == 0) {
            fds[0].revents = POLLIN;
            return 1;
        }
        return r;
    }
    return real(fds, nfds, timeout);
}
