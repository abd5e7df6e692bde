/* Stand-in for a serial cable's modem-control lines, preloaded (LD_PRELOAD) into the program.
 * A pty has no modem lines, so the ioctls that read and set them fail there. Where the real
 * ioctl fails, this answers them as a connected instrument would: CTS and DSR on, and the RTS
 * and DTR that the program sets are kept, each port (file descriptor) on its own.
 * A pty also keeps 8 data bits and no parity, and glibc's tcsetattr then fails with EINVAL
 * although it has made the other settings. A cable takes 7 bits or a parity, so that one failure
 * is answered as success; every other call goes through unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>

static int lines[4096];

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int rc = real_ioctl(fd, request, arg);
    if (rc == 0 || fd < 0 || fd >= 4096)
        return rc;
    int *bits = arg;
    switch (request) {
    case TIOCMGET: *bits = lines[fd] | TIOCM_CTS | TIOCM_DSR; return 0;
    case TIOCMSET: lines[fd] = *bits & (TIOCM_RTS | TIOCM_DTR); return 0;
    case TIOCMBIS: lines[fd] |= *bits & (TIOCM_RTS | TIOCM_DTR); return 0;
    case TIOCMBIC: lines[fd] &= ~*bits; return 0;
    }
    return rc;
}

int tcsetattr(int fd, int act, const struct termios *t)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    struct termios now;
    if (!real_tcsetattr)
        real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    int rc = real_tcsetattr(fd, act, t);
    if (rc != 0 && errno == EINVAL && (t->c_cflag & (CSIZE | PARENB)) != CS8
        && tcgetattr(fd, &now) == 0 && (now.c_cflag & (CSIZE | PARENB)) == CS8)
        return 0;
    return rc;
}
