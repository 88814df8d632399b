/* Stands in for serial hardware: lets Mono's SerialPort open a pseudo-terminal.
 * A pty has no modem lines, so the real ioctl answers ENOTTY to TIOCMGET, TIOCMSET, TIOCMBIS
 * and TIOCMBIC; for those four this one answers success instead (TIOCMGET reports no line set).
 * Build: gcc -shared -fPIC -o ptyshim.so ptyshim.c -ldl   Use: LD_PRELOAD=.../ptyshim.so mono ... */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real)
        real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, request, arg);
    if (r == -1 && errno == ENOTTY &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        errno = 0;
        return 0;
    }
    return r;
}
