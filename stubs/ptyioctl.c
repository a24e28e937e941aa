/* Stand-in for a real serial line, used by stubs/device.sh: loaded with LD_PRELOAD, it
 * answers the modem-line ioctls (DTR/RTS and the like), which a pseudo-terminal lacks, as
 * done, so that the program's own SerialPort opens the device stand-in's pty unchanged.
 * Every other ioctl, and every one on anything but a pty, goes on to the C library. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <stdio.h>
#include <string.h>
#include <sys/ioctl.h>
#include <unistd.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*next)(int, unsigned long, void *);
    char path[64], target[64];
    ssize_t n;
    va_list ap;
    void *arg;

    va_start(ap, request);
    arg = va_arg(ap, void *);
    va_end(ap);
    if (!next)
        next = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
    if (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) {
        snprintf(path, sizeof path, "/proc/self/fd/%d", fd);
        n = readlink(path, target, sizeof target - 1);
        if (n > 9 && strncmp(target, "/dev/pts/", 9) == 0) {
            if (request == TIOCMGET)
                *(int *)arg = 0;
            return 0;
        }
    }
    return next(fd, request, arg);
}
