/*
 * Stands in for the serial cable between the program and a gage: an LD_PRELOAD library that lets
 * Mono's System.IO.Ports.SerialPort open one end of a pseudo-terminal pair (made by stubs/gage.sh).
 *
 * A pty keeps 8 data bits and no parity, so tcsetattr refuses the 7E1 the program asks for; a pty
 * has no modem lines, so TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC fail with ENOTTY; nor has it the serial
 * settings (TIOCGSERIAL/TIOCSSERIAL) Mono uses for a rate termios lacks, such as 14400. On a pty
 * only, this library applies what the pty can take, remembers the c_cflag that was asked and hands
 * it back from tcgetattr, keeps the modem line bits itself and takes any serial settings. Bytes
 * written to a pty are on the far side at once, as on a cable that has sent them, so emptying the
 * output buffer (tcflush TCOFLUSH, DiscardOutBuffer right after a Write) leaves them be. Other
 * files are left alone.
 *
 * Build: gcc -shared -fPIC -O2 -o libptycable.so ptycable.c -ldl
 * Use:   LD_PRELOAD=/path/to/libptycable.so mono Program.exe
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <linux/serial.h>
#include <stdarg.h>
#include <string.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>

#define MAXFD 1024

static struct { dev_t dev; tcflag_t cflag; int has_cflag; int lines; } fds[MAXFD];

static int (*real_tcsetattr)(int, int, const struct termios *);
static int (*real_tcgetattr)(int, struct termios *);
static int (*real_ioctl)(int, unsigned long, ...);
static int (*real_tcflush)(int, int);

/* Unix98 pty slaves use majors 136-143; the master side is /dev/ptmx (5,2). */
static dev_t pty_dev(int fd)
{
    struct stat st;
    if (fd < 0 || fd >= MAXFD || fstat(fd, &st) != 0 || !S_ISCHR(st.st_mode)) return 0;
    unsigned int ma = major(st.st_rdev);
    if ((ma >= 136 && ma <= 143) || (ma == 5 && minor(st.st_rdev) == 2)) return st.st_rdev;
    return 0;
}

/* Starts a slot afresh when the descriptor now names another device. */
static int slot(int fd, dev_t dev)
{
    if (fds[fd].dev != dev) {
        fds[fd].dev = dev;
        fds[fd].has_cflag = 0;
        fds[fd].lines = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CAR;
    }
    return fd;
}

int tcsetattr(int fd, int act, const struct termios *t)
{
    if (!real_tcsetattr) real_tcsetattr = dlsym(RTLD_NEXT, "tcsetattr");
    if (!real_tcgetattr) real_tcgetattr = dlsym(RTLD_NEXT, "tcgetattr");
    dev_t dev = pty_dev(fd);
    int rc = real_tcsetattr(fd, act, t);
    if (!dev || t == NULL) return rc;
    if (rc != 0 && errno == EINVAL) {
        struct termios now, asked = *t;
        if (real_tcgetattr(fd, &now) != 0) return rc;
        asked.c_cflag = (asked.c_cflag & ~(CSIZE | PARENB | PARODD | CSTOPB)) |
                        (now.c_cflag & (CSIZE | PARENB | PARODD | CSTOPB));
        rc = real_tcsetattr(fd, act, &asked);
        if (rc != 0) return rc;
    }
    if (rc == 0) {
        slot(fd, dev);
        fds[fd].cflag = t->c_cflag;
        fds[fd].has_cflag = 1;
    }
    return rc;
}

int tcgetattr(int fd, struct termios *t)
{
    if (!real_tcgetattr) real_tcgetattr = dlsym(RTLD_NEXT, "tcgetattr");
    int rc = real_tcgetattr(fd, t);
    dev_t dev = pty_dev(fd);
    if (rc == 0 && dev && fds[slot(fd, dev)].has_cflag) t->c_cflag = fds[fd].cflag;
    return rc;
}

int ioctl(int fd, unsigned long req, ...)
{
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real_ioctl) real_ioctl = dlsym(RTLD_NEXT, "ioctl");
    int rc = real_ioctl(fd, req, arg);
    if (rc == 0 || (errno != ENOTTY && errno != EINVAL)) return rc;
    if (req != TIOCMGET && req != TIOCMSET && req != TIOCMBIS && req != TIOCMBIC &&
        req != TIOCGSERIAL && req != TIOCSSERIAL) return rc;
    dev_t dev = pty_dev(fd);
    if (!dev || arg == NULL) return rc;
    errno = 0;
    if (req == TIOCGSERIAL) {
        memset(arg, 0, sizeof(struct serial_struct));
        ((struct serial_struct *)arg)->baud_base = 115200;
    }
    if (req == TIOCGSERIAL || req == TIOCSSERIAL) return 0;
    int *bits = arg;
    slot(fd, dev);
    if (req == TIOCMGET) *bits = fds[fd].lines;
    else if (req == TIOCMSET) fds[fd].lines = *bits;
    else if (req == TIOCMBIS) fds[fd].lines |= *bits;
    else fds[fd].lines &= ~*bits;
    return 0;
}

int tcflush(int fd, int queue)
{
    if (!real_tcflush) real_tcflush = dlsym(RTLD_NEXT, "tcflush");
    if (pty_dev(fd) && queue != TCIFLUSH) {
        if (queue == TCOFLUSH) return 0;
        queue = TCIFLUSH;
    }
    return real_tcflush(fd, queue);
}
