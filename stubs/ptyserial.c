/* Stand-in support for running LormeTec under Mono on Linux against the device stand-in
 * (stubs/Device). Loaded with LD_PRELOAD: a pseudo-terminal has no modem lines, so Mono's
 * SerialPort.Open fails on it when it sets DTR and RTS. This ioctl makes the modem-line
 * requests succeed when the real call refuses them (TIOCMGET reports no lines set) and passes
 * everything else through. Not needed on Windows, where the program uses the real COM port. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list args;
    void *arg;
    int result;

    va_start(args, request);
    arg = va_arg(args, void *);
    va_end(args);
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    result = real_ioctl(fd, request, arg);
    if (result == -1 && (errno == ENOTTY || errno == EINVAL) &&
        (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC)) {
        if (request == TIOCMGET)
            *(int *)arg = 0;
        return 0;
    }
    return result;
}
