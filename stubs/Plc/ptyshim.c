/* Stand-in helper, not part of the product: preloaded (LD_PRELOAD) into Mono so that
   System.IO.Ports.SerialPort can open the pseudo-terminal socat links as COM<n>. A pty refuses
   the modem-line ioctls with ENOTTY; this answers them with success (DTR, RTS, CTS, DSR, CD on).
   Built by stubs/start: gcc -shared -fPIC -o $STATE/ptyshim.so stubs/Plc/ptyshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>

int ioctl(int fd, unsigned long req, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, req);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r < 0 && errno == ENOTTY && (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)) {
        if (req == TIOCMGET) *(int *)arg = TIOCM_DTR | TIOCM_RTS | TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        return 0;
    }
    return r;
}
