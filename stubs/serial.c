/* Stand-in for a serial line's driver where Mono's SerialPort meets a pseudo-terminal, preloaded
 * (LD_PRELOAD) into the program and the test run.
 * - Modem-control lines: a pseudo-terminal has none, so the kernel refuses TIOCMGET, TIOCMSET,
 *   TIOCMBIS and TIOCMBIC with ENOTTY and SerialPort.Open fails. Those four are answered with
 *   success where the real ioctl fails with ENOTTY (TIOCMGET reports no line set); every other
 *   ioctl is passed on unchanged.
 * - Reading: ReadExisting returns at once with what has arrived, or nothing, where Windows runs
 *   the program, but Mono's SerialPort waits in poll() for input before each read, so a reader
 *   never sees a quiet line, nor the port closed from another thread. A poll() for input on one
 *   terminal waits at most 100 ms and then reports the terminal readable, so ReadExisting returns
 *   what has arrived, or nothing; every other poll() is passed on unchanged.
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
    int result;

    if (!real_poll)
        real_poll = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    if (nfds != 1 || !isatty(fds[0].fd) || !(fds[0].events & POLLIN))
        return real_poll(fds, nfds, timeout);
    result = real_poll(fds, nfds, (timeout < 0 || timeout > 100) ? 100 : timeout);
    if (result == 0 && timeout != 0) {
        fds[0].revents = POLLIN;
        return 1;
    }
    return result;
}
