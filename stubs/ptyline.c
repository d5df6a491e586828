/* Stand-in for a serial line's modem lines (serial-line stand-in), preloaded into mono with
 * LD_PRELOAD. A pseudo-terminal has no DTR or RTS and refuses the ioctls that set them, so Mono's
 * SerialPort.Open fails on one. This library answers TIOCMGET, TIOCMSET, TIOCMBIS and TIOCMBIC on
 * a pseudo-terminal itself, keeping the lines set for each descriptor, and passes every other
 * call on to the real ioctl. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <unistd.h>

#define MAX_FDS 1024

static int lines[MAX_FDS];

static int is_pty(int fd)
{
    char name[64];
    if (ttyname_r(fd, name, sizeof name) != 0)
        return 0;
    return strncmp(name, "/dev/pts/", 9) == 0 || strcmp(name, "/dev/ptmx") == 0;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    void *arg;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");

    if ((request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)
        && fd >= 0 && fd < MAX_FDS && is_pty(fd)) {
        int *bits = arg;
        switch (request) {
        case TIOCMGET: *bits = lines[fd]; break;
        case TIOCMSET: lines[fd] = *bits; break;
        case TIOCMBIS: lines[fd] |= *bits; break;
        case TIOCMBIC: lines[fd] &= ~*bits; break;
        }
        return 0;
    }
    return real_ioctl(fd, request, arg);
}
