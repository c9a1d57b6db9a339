/* Stand-in for the modem lines of the USB motion sensor's serial port.
 * The sensor is played by a pty (made by stubs/start.sh with socat), and a pty
 * has no modem lines, so Mono's SerialPort fails to open it with DtrEnable set.
 * Loaded with LD_PRELOAD, this library answers the modem-line ioctls where the
 * device itself refuses them: DTR and RTS are kept as they are set, and DSR is
 * read from the file named by USBEYE_DSR_FILE ("1" means motion). Without that
 * file the sensor is unplugged: reading the lines fails with EIO. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <sys/ioctl.h>

static int lines_set;

static int dsr_held(void)
{
    const char *path = getenv("USBEYE_DSR_FILE");
    FILE *f = path ? fopen(path, "r") : NULL;
    if (!f)
        return -1;
    int c = fgetc(f);
    fclose(f);
    return c == '1';
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);

    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int result = real_ioctl(fd, request, arg);
    if (result == 0 || (errno != ENOTTY && errno != EINVAL))
        return result;

    int *bits = arg;
    switch (request) {
    case TIOCMGET: {
        int dsr = dsr_held();
        if (dsr < 0) {
            errno = EIO;
            return -1;
        }
        *bits = lines_set | (dsr ? TIOCM_DSR : 0);
        return 0;
    }
    case TIOCMSET:
        lines_set = *bits & (TIOCM_DTR | TIOCM_RTS);
        return 0;
    case TIOCMBIS:
        lines_set |= *bits & (TIOCM_DTR | TIOCM_RTS);
        return 0;
    case TIOCMBIC:
        lines_set &= ~*bits;
        return 0;
    }
    return result;
}
