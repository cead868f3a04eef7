/*
 * Stands in for the FTDI D2XX USB driver (ftd2xx.dll) that DormeRex/modUSBCOMM.vb calls for
 * the high-speed log read. It exports the FT_* functions modUSBCOMM declares and carries the same
 * bytes over the same pty as the serial port: device 0 is the file named by GAGE_LINK (default
 * /dev/ttyUSB7, the link stubs/gage.sh makes). Mono finds it as libftd2xx.so on LD_LIBRARY_PATH.
 *
 * Build: gcc -shared -fPIC -O2 -o libftd2xx.so ftd2xx.c
 */
#include <errno.h>
#include <fcntl.h>
#include <poll.h>
#include <stdint.h>
#include <stdlib.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <time.h>
#include <unistd.h>

enum { FT_OK = 0, FT_INVALID_HANDLE = 1, FT_DEVICE_NOT_FOUND = 2, FT_DEVICE_NOT_OPENED = 3, FT_IO_ERROR = 4 };
enum { FT_PURGE_RX = 1, FT_PURGE_TX = 2 };

/* A handle points at one of these; the null handle is never an open device. */
typedef struct { int fd; int read_timeout; } Device;

static Device *dev_of(void *h) { return (Device *)h; }

int FT_Open(int number, void **handle)
{
    const char *path = getenv("GAGE_LINK");
    if (path == NULL || *path == 0) path = "/dev/ttyUSB7";
    if (number != 0 || handle == NULL) return FT_DEVICE_NOT_FOUND;
    int fd = open(path, O_RDWR | O_NOCTTY);
    if (fd < 0) return FT_DEVICE_NOT_OPENED;
    struct termios t;
    if (tcgetattr(fd, &t) == 0) {
        cfmakeraw(&t);
        tcsetattr(fd, TCSANOW, &t);
    }
    Device *d = malloc(sizeof *d);
    d->fd = fd;
    d->read_timeout = 0;
    *handle = d;
    return FT_OK;
}

int FT_Close(void *h)
{
    if (h == NULL) return FT_INVALID_HANDLE;
    close(dev_of(h)->fd);
    free(h);
    return FT_OK;
}

/* A pty has no line speed or framing; the settings are taken and have no effect on the bytes. */
int FT_SetBaudRate(void *h, int baud) { return h && baud > 0 ? FT_OK : FT_INVALID_HANDLE; }

int FT_SetDataCharacteristics(void *h, unsigned char bits, unsigned char stop, unsigned char parity)
{
    (void)bits; (void)stop; (void)parity;
    return h ? FT_OK : FT_INVALID_HANDLE;
}

int FT_SetTimeouts(void *h, int read_ms, int write_ms)
{
    (void)write_ms;
    if (h == NULL) return FT_INVALID_HANDLE;
    dev_of(h)->read_timeout = read_ms;
    return FT_OK;
}

int FT_Write(void *h, const unsigned char *buf, int size, int *written)
{
    if (h == NULL) return FT_INVALID_HANDLE;
    int done = 0;
    while (done < size) {
        ssize_t n = write(dev_of(h)->fd, buf + done, size - done);
        if (n < 0 && errno == EINTR) continue;
        if (n <= 0) break;
        done += n;
    }
    if (written) *written = done;
    return done == size ? FT_OK : FT_IO_ERROR;
}

static long long now_ms(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000LL + ts.tv_nsec / 1000000;
}

/* Returns when size bytes have come or the read timeout (0 = none) passes, as the driver does. */
int FT_Read(void *h, unsigned char *buf, int size, int *got)
{
    if (h == NULL) return FT_INVALID_HANDLE;
    Device *d = dev_of(h);
    long long end = now_ms() + d->read_timeout;
    int done = 0;
    while (done < size) {
        int wait = d->read_timeout > 0 ? (int)(end - now_ms()) : -1;
        if (d->read_timeout > 0 && wait <= 0) break;
        struct pollfd p = { d->fd, POLLIN, 0 };
        int r = poll(&p, 1, wait);
        if (r < 0 && errno == EINTR) continue;
        if (r <= 0) break;
        ssize_t n = read(d->fd, buf + done, size - done);
        if (n < 0 && errno == EINTR) continue;
        if (n <= 0) break;
        done += n;
    }
    if (got) *got = done;
    return FT_OK;
}

int FT_GetQueueStatus(void *h, int *rx)
{
    if (h == NULL || rx == NULL) return FT_INVALID_HANDLE;
    return ioctl(dev_of(h)->fd, FIONREAD, rx) == 0 ? FT_OK : FT_IO_ERROR;
}

int FT_SetBreakOn(void *h) { return h ? (ioctl(dev_of(h)->fd, TIOCSBRK), FT_OK) : FT_INVALID_HANDLE; }

int FT_SetBreakOff(void *h) { return h ? (ioctl(dev_of(h)->fd, TIOCCBRK), FT_OK) : FT_INVALID_HANDLE; }

int FT_Purge(void *h, int mask)
{
    if (h == NULL) return FT_INVALID_HANDLE;
    int q = (mask & FT_PURGE_RX) && (mask & FT_PURGE_TX) ? TCIOFLUSH : (mask & FT_PURGE_RX) ? TCIFLUSH : TCOFLUSH;
    if (mask & (FT_PURGE_RX | FT_PURGE_TX)) tcflush(dev_of(h)->fd, q);
    return FT_OK;
}
