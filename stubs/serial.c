/* Stand-in for a serial line's driver where Mono's SerialPort meets a pseudo-terminal, preloaded
 * (LD_PRELOAD) into the program and the test run.
 * - Modem-control lines: a pseudo-terminal has none, so the kernel refuses TIOCMGET, TIOCMSET,
 *   TIOCMBIS and TIOCMBIC with ENOTTY and SerialPort.Open fails. Those four are answered with
 *   success where the real ioctl fails with ENOTTY (TIOCMGET reports no line set); every other
 *   ioctl is passed on unchanged.
 * - Closing a port: Mono's SerialPort waits in poll() before each read, and closing the port from
 *   another thread does not end that wait, so a reader blocked in ReadExisting never sees the
 *   port closed. A poll() on one terminal waits in slices of 100 ms, so the next slice finds the
 *   port closed; every other poll() is passed on unchanged.
 * Build: gcc -shared -fPIC -o libserial.so serial.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;
    int result;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    static int (*real_poll)(struct pollfd *, nfds_t, int);
    int slice, result;

    if (!real_poll)
        real_poll = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds != 1 || !isatty(fds[0].fd))
        return real_poll(fds, nfds, timeout);
    for (;;) {
        slice = (timeout < 0 || timeout > 100) ? 100 : timeout;
        result = real_poll(fds, nfds, slice);
        if (result != 0 || slice == timeout)
            return result;
        if (timeout > 0)
            timeout -= slice;
    }
}
