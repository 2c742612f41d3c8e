/* Part of the serial line stand-in: a pseudo-terminal has no modem lines, and refuses the ioctls that
 * Mono's SerialPort uses for DTR and RTS with ENOTTY. Loaded with LD_PRELOAD, this answers TIOCMGET,
 * TIOCMSET, TIOCMBIS and TIOCMBIC with success where the real call fails so, and leaves all else. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, void *);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result < 0 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = TIOCM_CTS | TIOCM_DSR | TIOCM_CAR; /* the far end is ready */
        return 0;
    }
    return result;
}
