/*
 * Stand-in for the receipt printer (a device, not rebuilt here): printer LINK PAPER [STATUS...]
 * Opens a pseudo-terminal in raw mode, links its other end at LINK (the path that MEGENCOM32_USB000 or
 * MEGENCOM32_COM1 then names) and appends every byte it receives to the file PAPER. A status request
 * (the code's status commands are empty) reaches it as a read made only of NUL bytes: it answers each
 * such read with all the STATUS bytes (hex or decimal; default 0x20 0x40), starting each time one
 * further along the list than the time before. A print that holds NULs is no request. It answers
 * nothing else, and runs until it is ended.
 */
#define _GNU_SOURCE
#include <fcntl.h>
#include <signal.h>
#include <stdio.h>
#include <stdlib.h>
#include <termios.h>
#include <unistd.h>

static const char *link_path;

static void termina(int sinal)
{
    (void)sinal;
    unlink(link_path);
    _exit(0);
}

int main(int argc, char **argv)
{
    unsigned char status[64] = {0x20, 0x40}, buf[4096];
    int n_status = 2, proximo = 0;
    if (argc < 3) {
        fprintf(stderr, "uso: printer LINK PAPER [STATUS...]\n");
        return 2;
    }
    link_path = argv[1];
    if (argc > 3)
        for (n_status = 0; n_status < argc - 3 && n_status < 64; n_status++)
            status[n_status] = (unsigned char)strtol(argv[3 + n_status], NULL, 0);

    int mestre = posix_openpt(O_RDWR | O_NOCTTY);
    if (mestre < 0 || grantpt(mestre) || unlockpt(mestre)) { perror("pty"); return 1; }
    /* Its own hold on the other end keeps the pty up while the port is closed and opened again. */
    int escravo = open(ptsname(mestre), O_RDWR | O_NOCTTY);
    struct termios t;
    tcgetattr(escravo, &t);
    cfmakeraw(&t);
    tcsetattr(escravo, TCSANOW, &t);
    int papel = open(argv[2], O_WRONLY | O_CREAT | O_APPEND, 0644);
    if (escravo < 0 || papel < 0) { perror("abrir"); return 1; }
    unlink(link_path);
    if (symlink(ptsname(mestre), link_path)) { perror("link"); return 1; }
    signal(SIGTERM, termina);
    signal(SIGINT, termina);

    for (;;) {
        ssize_t n = read(mestre, buf, sizeof buf);
        if (n <= 0) continue;
        if (write(papel, buf, n) != n) perror("papel");
        ssize_t i = 0;
        while (i < n && buf[i] == 0) i++;
        if (i < n) continue;
        for (int k = 0; k < n_status; k++)
            if (write(mestre, &status[(proximo + k) % n_status], 1) != 1) perror("status");
        proximo = (proximo + 1) % n_status;
    }
}
