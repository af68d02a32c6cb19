/* Stand-in for a serial cable's modem-control lines, for the stand-in radio in stubs/radio.
 * A pseudo-terminal has no RTS, DTR, DSR or CTS, and Mono's SerialPort.Open fails on it with
 * "Inappropriate ioctl for device". Preloaded with LD_PRELOAD, this library answers TIOCMGET,
 * TIOCMSET, TIOCMBIS and TIOCMBIC from a kept bit mask whenever the real call fails with ENOTTY.
 * The radio holds DSR and CTS from the start; RTS and DTR are what the program sets. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

static int lines = TIOCM_DSR | TIOCM_CTS;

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
    if (result != -1 || errno != ENOTTY)
        return result;
    int *bits = arg;
    switch (request) {
    case TIOCMGET: *bits = lines; return 0;
    case TIOCMSET: lines = *bits; return 0;
    case TIOCMBIS: lines |= *bits; return 0;
    case TIOCMBIC: lines &= ~*bits; return 0;
    }
    return result;
}
