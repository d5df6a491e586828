/* Stand-in for the antenna rotator controller at the other end of the COM port (a device).
 * Usage: rotator PATH. It opens a pseudo-terminal, links PATH to it (COM3 in the exe's folder is
 * what PortNo 3 opens) and removes the link when it ends. Every line it receives is printed to
 * standard output. It keeps a heading, 000 at start:
 *   M###  turns to ### without passing through 180 (the stop at south)
 *   L     turns anticlockwise until 184
 *   R     turns clockwise until 179
 *   A     stops
 * While turning it moves a few degrees every tenth of a second and sends AZ=### CR LF after each
 * step. Anything else, such as the option switches' Yn1 and Yn0, is only printed. What arrives on
 * its standard input is sent to the port as it is, so that a test can play a controller that sends
 * something else. */
#define _GNU_SOURCE
#include <fcntl.h>
#include <poll.h>
#include <signal.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <termios.h>
#include <time.h>
#include <unistd.h>

#define STEP 3

static const char *link_path;
static volatile sig_atomic_t stop;

static void on_signal(int sig) { (void)sig; stop = 1; }

/* Degrees clockwise from the stop at south: 180 is 0, 0 is 180, 179 is 359. */
static int from_stop(int heading) { return (heading + 180) % 360; }

static long now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000L + t.tv_nsec / 1000000;
}

int main(int argc, char **argv)
{
    int master, slave, input = 0, heading = 0, target = -1;
    char line[256];
    size_t len = 0;
    struct termios raw;

    if (argc != 2) {
        fprintf(stderr, "usage: %s PATH\n", argv[0]);
        return 2;
    }
    link_path = argv[1];
    master = posix_openpt(O_RDWR | O_NOCTTY);
    if (master < 0 || grantpt(master) || unlockpt(master)) {
        perror("posix_openpt");
        return 1;
    }
    /* Held open so that the port can be closed and opened again without a hang-up. */
    slave = open(ptsname(master), O_RDWR | O_NOCTTY);
    tcgetattr(slave, &raw);
    cfmakeraw(&raw);
    tcsetattr(slave, TCSANOW, &raw);
    unlink(link_path);
    if (symlink(ptsname(master), link_path)) {
        perror("symlink");
        return 1;
    }
    signal(SIGINT, on_signal);
    signal(SIGTERM, on_signal);
    signal(SIGHUP, on_signal);
    setvbuf(stdout, NULL, _IOLBF, 0);

    for (long tick = now_ms() + 100; !stop;) {
        struct pollfd p[2] = { { master, POLLIN, 0 }, { input, POLLIN, 0 } };
        long wait = tick - now_ms();
        if (poll(p, 2, wait > 0 ? (int)wait : 0) > 0) {
            char buf[256];
            ssize_t n;
            if (p[1].revents) {
                n = read(input, buf, sizeof buf);
                if (n > 0)
                    write(master, buf, n);
                else
                    input = -1; /* poll skips it from now on */
                continue;
            }
            n = read(master, buf, sizeof buf);
            for (ssize_t i = 0; i < n; i++) {
                if (buf[i] != '\r' && buf[i] != '\n') {
                    if (len < sizeof line - 1)
                        line[len++] = buf[i];
                    continue;
                }
                if (len == 0)
                    continue;
                line[len] = '\0';
                len = 0;
                printf("%s\n", line);
                if (line[0] == 'M' && strlen(line) == 4)
                    target = atoi(line + 1) % 360;
                else if (strcmp(line, "L") == 0)
                    target = 184;
                else if (strcmp(line, "R") == 0)
                    target = 179;
                else if (strcmp(line, "A") == 0)
                    target = -1;
            }
            continue;
        }
        tick += 100;
        if (target >= 0) {
            int now = from_stop(heading), to = from_stop(target), step = to - now;
            char report[16];
            if (step > STEP) step = STEP;
            if (step < -STEP) step = -STEP;
            heading = (heading + step + 360) % 360;
            if (heading == target)
                target = -1;
            snprintf(report, sizeof report, "AZ=%03d\r\n", heading);
            write(master, report, strlen(report));
        }
    }
    unlink(link_path);
    return 0;
}
