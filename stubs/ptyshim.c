/* Stand-in for the serial cable and its driver: loaded with LD_PRELOAD into a Mono process that
 * opens a pty as a serial port (see README).  On a pty (a /dev/pts device):
 *  - the TIOCM* modem ioctls (DTR/RTS) succeed, as on a real port;
 *  - tcsetattr's EINVAL for parity is ignored;
 *  - each fd gets a receive buffer, as a driver has: FIONREAD drains what the pty holds into it
 *    and reports its size, read serves from it, poll reports readable while it holds bytes,
 *    tcflush(TCIFLUSH) empties it, close drops it.
 * Build: gcc -shared -fPIC -O2 -o ptyshim.so ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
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

#define MAXFD 1024
struct rx { unsigned char *b; size_t n, cap; };
static struct rx rxs[MAXFD];
static pthread_mutex_t mu = PTHREAD_MUTEX_INITIALIZER;

#define REAL(name) static __typeof__(name) *real_##name; \
    if (!real_##name) real_##name = (__typeof__(name) *)dlsym(RTLD_NEXT, #name)

static int is_pty(int fd) {
    struct stat st;
    if (fd < 0 || fd >= MAXFD || fstat(fd, &st) != 0 || !S_ISCHR(st.st_mode)) return 0;
    return major(st.st_rdev) >= 136 && major(st.st_rdev) <= 143;
}

/* Moves what the pty holds into fd's buffer. Called with mu held. */
static void drain(int fd) {
    REAL(ioctl); REAL(read);
    struct rx *r = &rxs[fd];
    int avail;
    while (real_ioctl(fd, FIONREAD, &avail) == 0 && avail > 0) {
        if (r->n + avail > r->cap) {
            size_t cap = (r->n + avail) * 2;
            unsigned char *b = realloc(r->b, cap);
            if (!b) return;
            r->b = b; r->cap = cap;
        }
        ssize_t k = real_read(fd, r->b + r->n, avail);
        if (k <= 0) return;
        r->n += k;
    }
}

int ioctl(int fd, unsigned long req, ...) {
    REAL(ioctl);
    va_list ap; va_start(ap, req); void *arg = va_arg(ap, void *); va_end(ap);
    if (req == FIONREAD && is_pty(fd)) {
        pthread_mutex_lock(&mu);
        drain(fd);
        *(int *)arg = (int)rxs[fd].n;
        pthread_mutex_unlock(&mu);
        return 0;
    }
    int r = real_ioctl(fd, req, arg);
    if (r == -1 && (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC) && is_pty(fd)) {
        if (req == TIOCMGET && arg) *(int *)arg = 0;
        errno = 0;
        return 0;
    }
    return r;
}

int tcsetattr(int fd, int act, const struct termios *t) {
    REAL(tcsetattr);
    int r = real_tcsetattr(fd, act, t);
    if (r == -1 && errno == EINVAL && is_pty(fd)) {
        struct termios u = *t;
        u.c_cflag &= ~(PARENB | PARODD);
        real_tcsetattr(fd, act, &u);
        errno = 0;
        return 0;
    }
    return r;
}

int tcflush(int fd, int q) {
    REAL(tcflush);
    if ((q == TCIFLUSH || q == TCIOFLUSH) && fd >= 0 && fd < MAXFD) {
        pthread_mutex_lock(&mu);
        rxs[fd].n = 0;
        pthread_mutex_unlock(&mu);
    }
    return real_tcflush(fd, q);
}

ssize_t read(int fd, void *buf, size_t count) {
    REAL(read);
    if (fd >= 0 && fd < MAXFD && rxs[fd].n) {
        pthread_mutex_lock(&mu);
        struct rx *r = &rxs[fd];
        size_t k = r->n < count ? r->n : count;
        memcpy(buf, r->b, k);
        memmove(r->b, r->b + k, r->n - k);
        r->n -= k;
        pthread_mutex_unlock(&mu);
        if (k) return k;
    }
    return real_read(fd, buf, count);
}

int close(int fd) {
    REAL(close);
    if (fd >= 0 && fd < MAXFD && rxs[fd].b) {
        pthread_mutex_lock(&mu);
        free(rxs[fd].b);
        memset(&rxs[fd], 0, sizeof rxs[fd]);
        pthread_mutex_unlock(&mu);
    }
    return real_close(fd);
}

/* Buffered fds asking for input are ready now: the others are polled without waiting. */
static int buffered(struct pollfd *fds, nfds_t n) {
    int hit = 0;
    for (nfds_t i = 0; i < n; i++)
        if (fds[i].fd >= 0 && fds[i].fd < MAXFD && (fds[i].events & POLLIN) && rxs[fds[i].fd].n) hit = 1;
    return hit;
}

static int mark(struct pollfd *fds, nfds_t n, int r) {
    if (r < 0) return r;
    r = 0;
    for (nfds_t i = 0; i < n; i++) {
        if (fds[i].fd >= 0 && fds[i].fd < MAXFD && (fds[i].events & POLLIN) && rxs[fds[i].fd].n)
            fds[i].revents |= POLLIN;
        if (fds[i].revents) r++;
    }
    return r;
}

int poll(struct pollfd *fds, nfds_t n, int timeout) {
    REAL(poll);
    if (!buffered(fds, n)) return real_poll(fds, n, timeout);
    return mark(fds, n, real_poll(fds, n, 0));
}

int __poll_chk(struct pollfd *fds, nfds_t n, int timeout, size_t len) {
    (void)len;
    return poll(fds, n, timeout);
}
