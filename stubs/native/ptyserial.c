/* Stand-in for a serial port's UART under Mono, on a pseudo-terminal: an LD_PRELOAD library for
   the program's process.
   1. Modem lines, break and serial_struct: Mono's SerialPort sets RTS/DTR (TIOCMGET/TIOCMSET/
      TIOCMBIS/TIOCMBIC), break (TIOCSBRK/TIOCCBRK) and non-standard baud rates (TIOCGSERIAL/
      TIOCSSERIAL), which a pty refuses. Where the real ioctl fails with ENOTTY/EINVAL for one of
      those requests, the modem bits are kept in memory, serial_struct reads as zeros, and the
      call succeeds.
   2. Reads with nothing waiting: Mono's SerialPort.Read/ReadExisting first waits in poll() with the
      read timeout (infinite by default) even for a count of 0, so ReadExisting on an empty input
      blocks until a byte arrives. On Windows it returns "" at once. An infinite poll on a terminal
      with no bytes waiting therefore reports it readable; a read of 0 bytes then returns 0, and a
      read of more bytes from that terminal waits (real poll) until bytes arrive, as on Windows. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <string.h>
#include <unistd.h>
#include <sys/ioctl.h>
#include <linux/serial.h>

static int modem_bits = TIOCM_DTR | TIOCM_RTS;
static int forced_fd = -1; /* terminal reported readable with nothing waiting */

int ioctl(int fd, unsigned long req, ...) {
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == 0 || (errno != ENOTTY && errno != EINVAL)) return r;
    switch (req) {
    case TIOCMGET: *(int *)arg = modem_bits; break;
    case TIOCMSET: modem_bits = *(int *)arg; break;
    case TIOCMBIS: modem_bits |= *(int *)arg; break;
    case TIOCMBIC: modem_bits &= ~*(int *)arg; break;
    case TIOCGSERIAL: memset(arg, 0, sizeof(struct serial_struct)); break;
    case TIOCSSERIAL: case TIOCSBRK: case TIOCCBRK: break;
    default: return r;
    }
    return 0;
}

int poll(struct pollfd *fds, nfds_t n, int timeout) {
    static int (*real)(struct pollfd *, nfds_t, int);
    if (!real) real = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
    int waiting = 0;
    if (n == 1 && timeout < 0 && fds[0].events == POLLIN && isatty(fds[0].fd)
        && ioctl(fds[0].fd, FIONREAD, &waiting) == 0 && waiting == 0) {
        forced_fd = fds[0].fd;
        fds[0].revents = POLLIN;
        return 1;
    }
    return real(fds, n, timeout);
}

ssize_t read(int fd, void *buf, size_t count) {
    static ssize_t (*real)(int, void *, size_t);
    if (!real) real = (ssize_t (*)(int, void *, size_t))dlsym(RTLD_NEXT, "read");
    ssize_t r = real(fd, buf, count);
    if (fd == forced_fd) {
        forced_fd = -1;
        struct pollfd p = { fd, POLLIN, 0 };
        while (r < 0 && errno == EAGAIN && count > 0) {
            ((int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll"))(&p, 1, -1);
            r = real(fd, buf, count);
        }
    }
    return r;
}
