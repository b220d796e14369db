/* Stand-in for a serial port's modem lines, so that Mono's SerialPort can open the pty of the instrument
   stand-in (device.py): where TIOCMGET/TIOCMSET/TIOCMBIS/TIOCMBIC or a break fails on a pty, it succeeds,
   and TIOCMGET reports DTR, RTS, CTS, DSR and CD. Preloaded into mono with LD_PRELOAD (run-device.sh). */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long req, ...)
{
	static int (*real)(int, unsigned long, void *);
	va_list ap;
	void *arg;
	int r;

	va_start(ap, req);
	arg = va_arg(ap, void *);
	va_end(ap);
	if (!real)
		real = (int (*)(int, unsigned long, void *))dlsym(RTLD_NEXT, "ioctl");
	r = real(fd, req, arg);
	if (r < 0 && (errno == ENOTTY || errno == EINVAL) && (req == TIOCMGET || req == TIOCMSET ||
	    req == TIOCMBIS || req == TIOCMBIC || req == TIOCSBRK || req == TIOCCBRK)) {
		if (req == TIOCMGET)
			*(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
		return 0;
	}
	return r;
}
