/* Preloaded (LD_PRELOAD) stand-in for a serial driver on a pseudo-terminal: Mono's SerialPort sets the
   modem lines (DTR/RTS), which a pty refuses, and asks for parity, which a pty drops, so that tcsetattr
   fails. On a pty this answers the modem-line ioctls with success and hands tcsetattr on without the
   parity bits; every other call, and every other file, goes to the C library as it is. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>
#include <stdio.h>

static int is_pty(int fd)
{
    char link[64], target[256];
    snprintf(link, sizeof link, "/proc/self/fd/%d", fd);
    ssize_t n = readlink(link, target, sizeof target - 1);
    if (n < 0)
        return 0;
    target[n] = 0;
    return strncmp(target, "/dev/pts/", 9) == 0;
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*next)(int, unsigned long, ...);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!next)
        next = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    if ((request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) && is_pty(fd)) {
        if (request == TIOCMGET)
            *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR;
        return 0;
    }
    return next(fd, request, arg);
}

int tcsetattr(int fd, int actions, const struct termios *settings)
{
    static int (*next)(int, int, const struct termios *);
    if (!next)
        next = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");
    if (!is_pty(fd))
        return next(fd, actions, settings);
    struct termios plain = *settings;
    plain.c_cflag &= ~(PARENB | PARODD);
    return next(fd, actions, &plain);
}
