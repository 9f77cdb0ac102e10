/* A stand-in for the modem lines of a serial cable, for when a pseudo-terminal pair plays the cable
 * (README). Mono's SerialPort sets DTR and RTS through the ioctls TIOCMGET and TIOCMSET, which a pty
 * refuses with ENOTTY, so Open fails. Preloaded, this wraps ioctl and, only when the real call fails
 * with ENOTTY, answers those requests from a remembered value.
 *     gcc -shared -fPIC -o libptyserial.so ptyserial.c -ldl
 *     LD_PRELOAD=/path/to/libptyserial.so mono JALRADOR.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    int *arg = va_arg(ap, int *);
    va_end(ap);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int rc = real_ioctl(fd, request, arg);
    if (rc == -1 && errno == ENOTTY) {
        switch (request) {
        case TIOCMGET: *arg = lines; return 0;
        case TIOCMSET: lines = *arg; return 0;
        case TIOCMBIS: lines |= *arg; return 0;
        case TIOCMBIC: lines &= ~*arg; return 0;
        }
    }
    return rc;
}
