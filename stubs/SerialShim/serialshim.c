/* Serial-line shim (LD_PRELOAD) standing in for a real RS-232C port: Mono's SerialPort sets and reads the modem
 * lines (DTR/RTS, CTS/DSR/CD) with ioctls that a pty lacks. Those ioctls succeed here and report CTS/DSR/CD high,
 * so a program can open, write and read a socat pty such as ./COM1. Build: gcc -shared -fPIC -o libserialshim.so serialshim.c -ldl */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdarg.h>
#include <sys/ioctl.h>
#include <termios.h>

int ioctl(int fd, unsigned long request, ...)
{
    static int (*real)(int, unsigned long, ...);
    va_list ap;
    va_start(ap, request);
    void *arg = va_arg(ap, void *);
    va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, request, arg);
    if (request == TIOCMGET || request == TIOCMSET || request == TIOCMBIS || request == TIOCMBIC) {
        if (r != 0 && request == TIOCMGET && arg) *(int *)arg = TIOCM_CTS | TIOCM_DSR | TIOCM_CD | TIOCM_DTR | TIOCM_RTS;
        else if (r == 0 && request == TIOCMGET && arg) *(int *)arg |= TIOCM_CTS | TIOCM_DSR | TIOCM_CD;
        return 0;
    }
    return r;
}
