/* Stand-in for a serial device's modem lines and UART settings, for the socat cable (LD_PRELOAD).
   A pty refuses with ENOTTY the ioctls that Mono's SerialPort sends for DTR/RTS and custom rates;
   on a pty only, these are answered as a serial device would, and everything else passes through. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <linux/serial.h>
#include <unistd.h>

static int lines = TIOCM_DSR | TIOCM_CTS | TIOCM_CD;
static struct serial_struct uart = { .baud_base = 115200 };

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
    if (r == 0 || errno != ENOTTY || !isatty(fd))
        return r;
    switch (request) {
    case TIOCMGET: *(int *)arg = lines; return 0;
    case TIOCMSET: lines = *(int *)arg; return 0;
    case TIOCMBIS: lines |= *(int *)arg; return 0;
    case TIOCMBIC: lines &= ~*(int *)arg; return 0;
    case TIOCGSERIAL: memcpy(arg, &uart, sizeof uart); return 0;
    case TIOCSSERIAL: memcpy(&uart, arg, sizeof uart); return 0;
    }
    errno = ENOTTY;
    return r;
}
