/* Stand-in for a serial driver (host: a real UART), loaded with LD_PRELOAD by the start command
   and the tests. The instrument stand-ins are pseudo-terminals, which refuse the TIOCM ioctls that
   Mono's SerialPort.Open uses to set DTR and RTS; here those ioctls keep the lines per descriptor
   as a driver would. Mono's SerialPort also waits in poll() before every read, even of zero bytes
   (ReadExisting, or Read of BytesToRead, with nothing waiting), where .NET returns at once: on such
   a port poll() returns at once and read() does the waiting, up to the time poll was given.
   Everything else goes to the C library. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <poll.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <unistd.h>

static int lines[4096], serial[4096], waits[4096];

static int is_serial(int fd)
{
	return fd >= 0 && fd < 4096 && serial[fd] && isatty(fd);
}

int ioctl(int fd, unsigned long request, ...)
{
	static int (*real)(int, unsigned long, void *);
	va_list ap;
	va_start(ap, request);
	void *arg = va_arg(ap, void *);
	va_end(ap);
	if (!real)
		real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
	int r = real(fd, request, arg);
	if (r == 0 || errno != ENOTTY || fd < 0 || fd >= 4096)
		return r;
	int *bits = arg;
	switch (request) {
	case TIOCMGET: *bits = lines[fd]; break;
	case TIOCMSET: lines[fd] = *bits; break;
	case TIOCMBIS: lines[fd] |= *bits; break;
	case TIOCMBIC: lines[fd] &= ~*bits; break;
	default: return r;
	}
	serial[fd] = 1;
	return 0;
}

static int real_poll(struct pollfd *fds, nfds_t n, int timeout)
{
	static int (*real)(struct pollfd *, nfds_t, int);
	if (!real)
		real = (int (*)(struct pollfd *, nfds_t, int))dlsym(RTLD_NEXT, "poll");
	return real(fds, n, timeout);
}

int poll(struct pollfd *fds, nfds_t n, int timeout)
{
	if (n != 1 || fds[0].events != POLLIN || !is_serial(fds[0].fd))
		return real_poll(fds, n, timeout);
	waits[fds[0].fd] = timeout;
	fds[0].revents = POLLIN;
	return 1;
}

ssize_t read(int fd, void *buf, size_t count)
{
	static ssize_t (*real)(int, void *, size_t);
	if (!real)
		real = (ssize_t (*)(int, void *, size_t))dlsym(RTLD_NEXT, "read");
	if (count == 0 && is_serial(fd))
		return 0;
	ssize_t r = real(fd, buf, count);
	if (r < 0 && errno == EAGAIN && is_serial(fd)) {
		struct pollfd p = { fd, POLLIN, 0 };
		if (real_poll(&p, 1, waits[fd]) == 1)
			return real(fd, buf, count);
		errno = ETIMEDOUT;
	}
	return r;
}
