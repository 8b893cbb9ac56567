/* Stand-in for the modem-control lines of the remote's serial port.
 * The remote's stand-in is a pseudo-terminal pair (socat), and a pseudo-terminal has no DTR, RTS
 * or carrier-detect lines: the ioctls that read and set them fail, so Mono's SerialPort cannot
 * open it. Loaded with LD_PRELOAD, this answers those ioctls for a pseudo-terminal as a connected
 * line would: DTR and RTS are kept as set, and carrier detect, DSR and CTS are held. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines = TIOCM_CD | TIOCM_DSR | TIOCM_CTS;

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    va_start(args, request);
    void *arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    if (result == -1 && errno == ENOTTY) {
        switch (request) {
        case TIOCMGET: *(int *)arg = lines; return 0;
        case TIOCMSET: lines = *(int *)arg | TIOCM_CD | TIOCM_DSR | TIOCM_CTS; return 0;
        case TIOCMBIS: lines |= *(int *)arg; return 0;
        case TIOCMBIC: lines &= ~*(int *)arg | TIOCM_CD | TIOCM_DSR | TIOCM_CTS; return 0;
        }
    }
    return result;
}
