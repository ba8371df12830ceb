/* Stand-in support for the CP-700/CP-310 controller, not the controller: an LD_PRELOAD library
 * that lets mono's SerialPort open a pty. Mono sets DTR/RTS through TIOCM* ioctls, which a pty
 * refuses (it has no modem lines); here they succeed on a terminal that refuses them, reporting
 * the lines as set. Every other ioctl goes to the real one.
 * Build: gcc -shared -fPIC -o libptyioctl.so ptyioctl.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    int modem = request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC;
    if (result == 0 || !modem || (errno != ENOTTY && errno != EINVAL) || !isatty(fd)) return result;
    int *bits = (int *)arg;
    if (request == TIOCMGET) *bits = lines;
    else if (request == TIOCMSET) lines = *bits;
    else if (request == TIOCMBIS) lines |= *bits;
    else lines &= ~*bits;
    errno = 0;
    return 0;
}
