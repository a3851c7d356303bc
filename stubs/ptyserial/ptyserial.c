/* Stands in for the serial driver under the program's side of the device's pseudo-terminal
 * (LD_PRELOAD): on a pty the TIOCM* and TIOCGSERIAL/TIOCSSERIAL ioctls succeed and keep their
 * values, and input goes through a receive buffer that FIONREAD reports and read, poll and
 * tcflush serve, so more than the tty's 4095 bytes can wait, as with a serial port driver. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <poll.h>
#include <pthread.h>
#include <stdarg.h>
#include <stdlib.h>
#include <string.h>
#include <sys/ioctl.h>
#include <sys/stat.h>
#include <sys/sysmacros.h>
#include <termios.h>
#include <unistd.h>
#include <linux/serial.h>

#define MAXFD 1024

struct port {
    unsigned char *buf;
    size_t off, len, cap;   /* waiting bytes are buf[off .. off+len) */
    int modem;
    struct serial_struct ser;
};

static struct port *ports[MAXFD];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

static int (*real_ioctl)(int, unsigned long, ...);
static ssize_t (*real_read)(int, void *, size_t);
static int (*real_poll)(struct pollfd *, nfds_t, int);
static int (*real_tcflush)(int, int);
static int (*real_close)(int);

static pthread_once_t once = PTHREAD_ONCE_INIT;

static void load(void)
{
    real_read = dlsym(RTLD_NEXT, "read");
    real_poll = dlsym(RTLD_NEXT, "poll");
    real_tcflush = dlsym(RTLD_NEXT, "tcflush");
    real_close = dlsym(RTLD_NEXT, "close");
    real_ioctl = dlsym(RTLD_NEXT, "ioctl");
}

static void init(void)
{
    pthread_once(&once, load);
}

/* A slave pseudo-terminal (/dev/pts/N) has a major number from 136 to 143; the standard
 * streams are left alone, they may be the user's terminal. */
static struct port *port_of(int fd, int create)
{
    struct stat st;
    if (fd <= 2 || fd >= MAXFD) return NULL;
    if (ports[fd] || !create) return ports[fd];
    if (fstat(fd, &st) != 0 || !S_ISCHR(st.st_mode) || major(st.st_rdev) < 136 || major(st.st_rdev) > 143)
        return NULL;
    ports[fd] = calloc(1, sizeof(struct port));
    ports[fd]->modem = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
    ports[fd]->ser.type = PORT_16550A;
    ports[fd]->ser.baud_base = 115200;
    return ports[fd];
}

/* Moves what the tty holds into the buffer without blocking. */
static void drain(int fd, struct port *p)
{
    struct pollfd pf = { fd, POLLIN, 0 };
    if (p->len == 0) p->off = 0;
    while (real_poll(&pf, 1, 0) > 0 && (pf.revents & POLLIN)) {
        if (p->off > 0) {
            memmove(p->buf, p->buf + p->off, p->len);
            p->off = 0;
        }
        if (p->cap - p->len < 4096) {
            p->cap = p->cap * 2 + 8192;
            p->buf = realloc(p->buf, p->cap);
        }
        ssize_t n = real_read(fd, p->buf + p->len, 4096);
        if (n <= 0) break;
        p->len += n;
    }
}

int ioctl(int fd, unsigned long req, ...)
{
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    init();
    switch (req) {
    case FIONREAD: case TIOCMGET: case TIOCMSET: case TIOCMBIS: case TIOCMBIC:
    case TIOCGSERIAL: case TIOCSSERIAL:
        break;
    default:
        return real_ioctl(fd, req, arg);
    }
    pthread_mutex_lock(&lock);
    struct port *p = port_of(fd, 1);
    int r = 0;
    if (!p) {
        pthread_mutex_unlock(&lock);
        return real_ioctl(fd, req, arg);
    }
    switch (req) {
    case FIONREAD:
        drain(fd, p);
        *(int *)arg = (int)p->len;
        break;
    case TIOCMGET: *(int *)arg = p->modem; break;
    case TIOCMSET: p->modem = *(int *)arg; break;
    case TIOCMBIS: p->modem |= *(int *)arg; break;
    case TIOCMBIC: p->modem &= ~*(int *)arg; break;
    case TIOCGSERIAL: *(struct serial_struct *)arg = p->ser; break;
    case TIOCSSERIAL: p->ser = *(struct serial_struct *)arg; break;
    }
    pthread_mutex_unlock(&lock);
    return r;
}

ssize_t read(int fd, void *buf, size_t count)
{
    init();
    if (fd >= 0 && fd < MAXFD && ports[fd]) {
        pthread_mutex_lock(&lock);
        struct port *p = ports[fd];
        if (p && p->len > 0) {
            size_t n = count < p->len ? count : p->len;
            memcpy(buf, p->buf + p->off, n);
            p->off += n;
            p->len -= n;
            pthread_mutex_unlock(&lock);
            return (ssize_t)n;
        }
        pthread_mutex_unlock(&lock);
    }
    return real_read(fd, buf, count);
}

int poll(struct pollfd *fds, nfds_t nfds, int timeout)
{
    init();
    int ready = 0;
    pthread_mutex_lock(&lock);
    for (nfds_t i = 0; i < nfds; i++) {
        int fd = fds[i].fd;
        if (fd >= 0 && fd < MAXFD && ports[fd] && ports[fd]->len > 0 && (fds[i].events & POLLIN))
            ready = 1;
    }
    pthread_mutex_unlock(&lock);
    if (!ready) return real_poll(fds, nfds, timeout);
    int r = real_poll(fds, nfds, 0);
    if (r < 0) return r;
    r = 0;
    pthread_mutex_lock(&lock);
    for (nfds_t i = 0; i < nfds; i++) {
        int fd = fds[i].fd;
        if (fd >= 0 && fd < MAXFD && ports[fd] && ports[fd]->len > 0 && (fds[i].events & POLLIN))
            fds[i].revents |= POLLIN;
        if (fds[i].revents) r++;
    }
    pthread_mutex_unlock(&lock);
    return r;
}

int __poll_chk(struct pollfd *fds, nfds_t nfds, int timeout, size_t fdslen)
{
    (void)fdslen;
    return poll(fds, nfds, timeout);
}

int tcflush(int fd, int queue)
{
    init();
    if (queue == TCIFLUSH || queue == TCIOFLUSH) {
        pthread_mutex_lock(&lock);
        struct port *p = port_of(fd, 1);
        if (p) p->len = 0;
        pthread_mutex_unlock(&lock);
    }
    return real_tcflush(fd, queue);
}

int close(int fd)
{
    init();
    if (fd >= 0 && fd < MAXFD && ports[fd]) {
        pthread_mutex_lock(&lock);
        free(ports[fd]->buf);
        free(ports[fd]);
        ports[fd] = NULL;
        pthread_mutex_unlock(&lock);
    }
    return real_close(fd);
}
