/* Module stand-in helper: LD_PRELOAD library that lets Mono's SerialPort open a pseudo-terminal.
 * Mono always sets DTR/RTS through the modem-control ioctls, which a pty refuses. This library
 * answers TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC itself, only when the real ioctl fails with
 * ENOTTY or EINVAL; every other call goes to the real ioctl unchanged.
 * Build: gcc -shared -fPIC -o libptyfix.so ptyfix.c -ldl
 * Use:   LD_PRELOAD=/path/to/libptyfix.so mono SWC5090.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int modem_bits = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    int *arg, result, saved;

    va_start(ap, request);
    arg = va_arg(ap, int *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    saved = errno;
    if (result != -1 || (saved != ENOTTY && saved != EINVAL) || !arg)
        return result;
    switch (request) {
    case TIOCMGET: *arg = modem_bits; break;
    case TIOCMSET: modem_bits = *arg; break;
    case TIOCMBIS: modem_bits |= *arg; break;
    case TIOCMBIC: modem_bits &= ~*arg; break;
    default: errno = saved; return result;
    }
    return 0;
}
