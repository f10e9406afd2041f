/* Stand-in for the modem-line ioctls a pseudo-terminal lacks. Mono's SerialPort.Open sets DTR and
 * RTS through TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC; on a pty these fail with ENOTTY and Open throws
 * "Inappropriate ioctl for device". Loaded with LD_PRELOAD, this turns exactly that failure into
 * success (TIOCMGET reading 0); every other call goes to libc unchanged. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, void *);
    va_list ap;
    void *arg;
    int r;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    r = real(fd, request, arg);
    if (r == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET && arg)
            *(int *)arg = 0;
        errno = 0;
        r = 0;
    }
    return r;
}
