/* Stand-in for a serial cable's modem lines. Loaded with LD_PRELOAD, it lets Mono's SerialPort open
 * one end of a socat pseudo-terminal pair: a pseudo-terminal has no modem lines, so the ioctls that
 * read or set them (DTR, RTS) fail there with ENOTTY. Here they succeed, and reading the lines
 * answers that none is set. Every other ioctl, and these on a real port, go to the C library.
 * Build: gcc -shared -fPIC -o ttyshim.so ttyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
