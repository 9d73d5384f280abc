/* Stand-in for what a serial adapter does and a pseudo-terminal doesn't: a library preloaded with
   LD_PRELOAD so that Mono's SerialPort works on the gauge stand-in's pty.
   - Modem lines: Mono's Open sets DTR and RTS. Only where the real ioctl fails with ENOTTY does
     it answer the modem-line requests itself, from one remembered set of lines.
   - Sent bytes: an adapter sends what is written at once, where a pty keeps it queued until the
     other side reads it; so on a pty the output queue is not discarded, and a discard right after
     a write (Form1 sends "z", then discards) does not take back what was sent.
   Build: gcc -shared -fPIC -o modemlines.so modemlines.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

static int lines;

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
    switch (request) {
    case TIOCMGET: *(int *)arg = lines; return 0;
    case TIOCMSET: lines = *(int *)arg; return 0;
    case TIOCMBIS: lines |= *(int *)arg; return 0;
    case TIOCMBIC: lines &= ~*(int *)arg; return 0;
    }
    return result;
}

int tcflush(int fd, int queue)
{
    static int (*real_tcflush)(int, int);
    const char *name = ttyname(fd);
    if (!real_tcflush)
        real_tcflush = (int (*)(int, int))dlsym(RTLD_NEXT, "tcflush");
    if (name && strncmp(name, "/dev/pts/", 9) == 0) {
        if (queue == TCOFLUSH)
            return 0;
        if (queue == TCIOFLUSH)
            queue = TCIFLUSH;
    }
    return real_tcflush(fd, queue);
}
