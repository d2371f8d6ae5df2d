/*
 * serialpty.c - a stand-in for a USB serial adapter's line control, for tests
 * and runs with a pseudo-terminal (e.g. one made by
 * `socat PTY,link=/dev/ttyUSB0,raw,echo=0 EXEC:...`).
 *
 * Build: gcc -shared -fPIC -O2 -o stubs/serialpty/libserialpty.so stubs/serialpty/serialpty.c -ldl
 * Use:   LD_PRELOAD=/path/to/libserialpty.so mono LeveLink.exe
 *
 * Mono's SerialPort (mcs SerialPortStream.cs -> libMonoPosixHelper.so,
 * support/serial.c) opens the port with open(O_RDWR|O_NOCTTY|O_NONBLOCK) and then
 *   - set_attributes(): tcgetattr + tcsetattr(TCSANOW) with the baud rate, data
 *     bits, parity and stop bits (on Open and on every BaudRate/DataBits/Parity/
 *     StopBits change of an open port);
 *   - set_signal(): ioctl TIOCMGET, then TIOCMSET (DTR on Open, RTS on Open,
 *     DtrEnable/RtsEnable); get_signals(): ioctl TIOCMGET (CtsHolding etc.);
 *   - breakprop(): tcsendbreak(fd, 0), i.e. ioctl TCSBRK 0, for BreakState = True
 *     (BreakState = False makes no call at all);
 *   - discard_buffer(): tcflush; get_bytes_in_buffer(): ioctl FIONREAD/TIOCOUTQ;
 *     read/write/poll for data.
 * On a Linux pty the kernel forces CS8 without parity, and Debian's glibc
 * tcsetattr then reports EINVAL when nothing else changed (e.g. DataBits = 7
 * after BaudRate = 1200); TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC fail with ENOTTY
 * (Mono only tolerates EINVAL there), so SerialPort.Open throws IOException.
 * tcsendbreak/TCSBRK, TIOCSBRK/TIOCCBRK, tcflush, FIONREAD and TIOCOUTQ work on
 * a pty (the pty driver has no break_ctl, and the kernel then just returns 0),
 * so they are passed through unchanged.
 *
 * What this library does, ON PTY FILE DESCRIPTORS ONLY:
 *   - tcsetattr applies the requested settings (speed, modes, control chars)
 *     but with 8 data bits, no parity and 1 stop bit, instead of refusing;
 *   - read() that finds the other end of the pty gone (a read of 0 bytes, which
 *     Mono's SerialPort would hand on as "no data" again and again) fails with
 *     EIO instead, as a read from an unplugged USB serial adapter does;
 *   - TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC keep the modem bits in memory per fd.
 *     A newly opened fd starts as an adapter with a connected device: DTR, RTS,
 *     CTS, DSR and CD on. Only the outputs DTR and RTS can be changed. close()
 *     forgets an fd's bits (and so does a different device or inode behind the
 *     same fd number), so a port opened again starts afresh.
 * Everything else, and every call on a non-pty fd, goes to the real function
 * (dlsym RTLD_NEXT); close() always does, after forgetting the fd.
 *
 * A pty is recognised by fstat: a character device whose major number is that
 * of a Unix98 pty slave (136..143, /dev/pts/N), a BSD pty slave (3) or master
 * (2), or /dev/ptmx (major 5, minor 2, the Unix98 master).
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <pthread.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>
#include <unistd.h>

#define MAX_FDS 1024
#define SETTABLE_BITS (TIOCM_DTR | TIOCM_RTS)
#define INITIAL_BITS (TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CAR)

/* Modem bits per fd; the device and inode tell a reused fd number from the old one. */
static struct {
    int known;
    dev_t dev;
    ino_t ino;
    int bits;
} modem[MAX_FDS];
static pthread_mutex_t modem_lock = PTHREAD_MUTEX_INITIALIZER;

static int is_pty(int fd, struct stat *st)
{
    if (fstat(fd, st) != 0 || !S_ISCHR(st->st_mode))
        return 0;
    unsigned int maj = major(st->st_rdev), min = minor(st->st_rdev);
    return (maj >= 136 && maj <= 143) || maj == 2 || maj == 3 || (maj == 5 && min == 2);
}

static int modem_ioctl(int fd, const struct stat *st, unsigned long request, int *arg)
{
    if (fd < 0 || fd >= MAX_FDS || arg == NULL) {
        errno = (arg == NULL) ? EFAULT : EBADF;
        return -1;
    }
    pthread_mutex_lock(&modem_lock);
    if (!modem[fd].known || modem[fd].dev != st->st_dev || modem[fd].ino != st->st_ino) {
        modem[fd].known = 1;
        modem[fd].dev = st->st_dev;
        modem[fd].ino = st->st_ino;
        modem[fd].bits = INITIAL_BITS;
    }
    switch (request) {
    case TIOCMGET:
        *arg = modem[fd].bits;
        break;
    case TIOCMSET:
        modem[fd].bits = (modem[fd].bits & ~SETTABLE_BITS) | (*arg & SETTABLE_BITS);
        break;
    case TIOCMBIS:
        modem[fd].bits |= *arg & SETTABLE_BITS;
        break;
    case TIOCMBIC:
        modem[fd].bits &= ~(*arg & SETTABLE_BITS);
        break;
    }
    pthread_mutex_unlock(&modem_lock);
    return 0;
}

int close(int fd)
{
    static int (*real_close)(int);
    if (!real_close)
        real_close = (int (*)(int))dlsym(RTLD_NEXT, "close");
    if (fd >= 0 && fd < MAX_FDS) {
        pthread_mutex_lock(&modem_lock);
        modem[fd].known = 0;
        pthread_mutex_unlock(&modem_lock);
    }
    return real_close(fd);
}

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real_ioctl)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);

    if (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) {
        struct stat st;
        if (is_pty(fd, &st))
            return modem_ioctl(fd, &st, request, (int *)arg);
    }
    if (!real_ioctl)
        real_ioctl = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    return real_ioctl(fd, request, arg);
}

int tcsetattr(int fd, int optional_actions, const struct termios *termios_p)
{
    static int (*real_tcsetattr)(int, int, const struct termios *);
    if (!real_tcsetattr)
        real_tcsetattr = (int (*)(int, int, const struct termios *))dlsym(RTLD_NEXT, "tcsetattr");

    struct stat st;
    if (termios_p != NULL && is_pty(fd, &st)) {
        struct termios t = *termios_p;
        t.c_cflag = (t.c_cflag & ~(CSIZE | PARENB | PARODD | CSTOPB)) | CS8;
        return real_tcsetattr(fd, optional_actions, &t);
    }
    return real_tcsetattr(fd, optional_actions, termios_p);
}

ssize_t read(int fd, void *buf, size_t count)
{
    static ssize_t (*real_read)(int, void *, size_t);
    if (!real_read)
        real_read = (ssize_t (*)(int, void *, size_t))dlsym(RTLD_NEXT, "read");

    ssize_t n = real_read(fd, buf, count);
    struct stat st;
    if (n == 0 && count > 0 && is_pty(fd, &st)) {
        errno = EIO;
        return -1;
    }
    return n;
}
