/*
 * Stand-in for MEGENCOM32.dll, the printer maker's port library (a Windows DLL that can't be had here).
 * Built as libMEGENCOM32.so beside IM4X3T.exe, where Mono finds it for the Declares of Module1.vb.
 * It does the port work on Linux: a port name (COM1..COM8, LPT1, LPT2, USB000) is the device path named
 * by the environment variable MEGENCOM32_<PORT>, else COMn -> /dev/ttyS(n-1), LPTn -> /dev/lp(n-1),
 * USBn -> /dev/usb/lp(n). The return code is 0 on success, else an errno value.
 */
#include <errno.h>
#include <fcntl.h>
#include <linux/lp.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/ioctl.h>
#include <termios.h>
#include <time.h>
#include <unistd.h>

#define MAX_PORTAS 16
#define CAMADAS 5 /* Module1: 0 genérica, 1 serial, 2 paralela, 3 todas, 4 USB */

typedef struct {
    char nome[32];
    int aberta, fd;
    int timeout_rx, timeout_tx; /* ms */
} Porta;

static Porta portas[MAX_PORTAS];
static int log_nivel[CAMADAS] = {-1, -1, -1, -1, -1}; /* -1: camada desligada */

static Porta *acha_porta(const char *nome)
{
    for (int i = 0; i < MAX_PORTAS; i++)
        if (portas[i].aberta && strcmp(portas[i].nome, nome) == 0)
            return &portas[i];
    return NULL;
}

static int camada_da_porta(const char *nome)
{
    if (strncmp(nome, "COM", 3) == 0) return 1;
    if (strncmp(nome, "LPT", 3) == 0) return 2;
    if (strncmp(nome, "USB", 3) == 0) return 4;
    return 0;
}

static long agora_ms(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000L + ts.tv_nsec / 1000000L;
}

/* One line in the log for a call on a port whose layer is on; the bytes in hex from level 3 up. */
static void registra(const char *funcao, const char *porta, const unsigned char *dados, int n, int ret)
{
    int nivel = log_nivel[camada_da_porta(porta)];
    if (nivel < 0) return;
    const char *caminho = getenv("MEGENCOM32_LOG");
    FILE *f = fopen(caminho ? caminho : "MEGENCOM32.log", "a");
    if (!f) return;
    fprintf(f, "%s porta=%s bytes=%d retorno=%d", funcao, porta, n, ret);
    if (nivel >= 3)
        for (int i = 0; i < n && dados; i++) fprintf(f, " %02X", dados[i]);
    fputc('\n', f);
    fclose(f);
}

static void caminho_da_porta(const char *nome, char *caminho, size_t tam)
{
    char var[64];
    int n = 0;
    snprintf(var, sizeof var, "MEGENCOM32_%s", nome);
    const char *env = getenv(var);
    if (env) snprintf(caminho, tam, "%s", env);
    else if (sscanf(nome, "COM%d", &n) == 1) snprintf(caminho, tam, "/dev/ttyS%d", n - 1);
    else if (sscanf(nome, "LPT%d", &n) == 1) snprintf(caminho, tam, "/dev/lp%d", n - 1);
    else if (sscanf(nome, "USB%d", &n) == 1) snprintf(caminho, tam, "/dev/usb/lp%d", n);
    else snprintf(caminho, tam, "%s", nome);
}

static speed_t velocidade(int baud)
{
    switch (baud) {
    case 9600: return B9600;
    case 19200: return B19200;
    case 38400: return B38400;
    case 57600: return B57600;
    case 115200: return B115200;
    default: return B0;
    }
}

static int configura_serial(int fd, int serial, int baud, unsigned char paridade, int bits, int stop, int fluxo)
{
    struct termios t;
    if (tcgetattr(fd, &t) != 0) return 0; /* not a tty: nothing to set */
    cfmakeraw(&t);
    if (serial) {
        speed_t v = velocidade(baud);
        if (v == B0) return EINVAL;
        cfsetispeed(&t, v);
        cfsetospeed(&t, v);
        t.c_cflag &= ~(PARENB | PARODD | CSIZE | CSTOPB | CRTSCTS);
        if (paridade == 'P') t.c_cflag |= PARENB;
        else if (paridade == 'I') t.c_cflag |= PARENB | PARODD;
        else if (paridade != 'N') return EINVAL;
        t.c_cflag |= (bits == 7) ? CS7 : CS8;
        if (stop == 2) t.c_cflag |= CSTOPB;
        t.c_iflag &= ~(IXON | IXOFF);
        if (fluxo == 1) t.c_cflag |= CRTSCTS;
        else if (fluxo == 2) t.c_iflag |= IXON | IXOFF;
    }
    t.c_cflag |= CREAD | CLOCAL;
    return tcsetattr(fd, TCSANOW, &t) == 0 ? 0 : errno;
}

int MEGENCOM32_AbrirDispositivo(const char *sPort, int lBaudrate, unsigned char bParidade, int lNumBits,
                                int lNumStopbits, int lCtrlFluxo)
{
    char caminho[512];
    int ret = 0;
    Porta *p = acha_porta(sPort);
    if (p) { close(p->fd); p->aberta = 0; }
    for (int i = 0; i < MAX_PORTAS && !p; i++)
        if (!portas[i].aberta) p = &portas[i];
    if (!p || strlen(sPort) >= sizeof p->nome) ret = EMFILE;
    else {
        caminho_da_porta(sPort, caminho, sizeof caminho);
        int fd = open(caminho, O_RDWR | O_NOCTTY | O_NONBLOCK); /* a write waits only within the TX timeout */
        if (fd < 0) ret = errno;
        else if ((ret = configura_serial(fd, camada_da_porta(sPort) == 1, lBaudrate, bParidade, lNumBits,
                                         lNumStopbits, lCtrlFluxo)) != 0)
            close(fd);
        else {
            strcpy(p->nome, sPort);
            p->fd = fd;
            p->aberta = 1;
            p->timeout_rx = 2000;
            p->timeout_tx = 5000;
        }
    }
    registra("AbrirDispositivo", sPort, NULL, 0, ret);
    return ret;
}

int MEGENCOM32_FecharDispositivo(const char *sPort)
{
    Porta *p = acha_porta(sPort);
    int ret = p ? 0 : EBADF;
    if (p) { close(p->fd); p->aberta = 0; }
    registra("FecharDispositivo", sPort, NULL, 0, ret);
    return ret;
}

int MEGENCOM32_ConfigurarTimeoutsRXTX(const char *sPort, int lTimeOutRX, int lTimeOutTX)
{
    Porta *p = acha_porta(sPort);
    int ret = p ? 0 : EBADF;
    if (p) { p->timeout_rx = lTimeOutRX; p->timeout_tx = lTimeOutTX; }
    registra("ConfigurarTimeoutsRXTX", sPort, NULL, 0, ret);
    return ret;
}

/*
 * Mono hands the string over as UTF-8, cut at its first NUL character; each character up to U+00FF
 * is sent as that one byte (Windows sends the ANSI byte), and NUL bytes from the cut up to lNumBytes.
 * Mono decodes the buffer back into the caller's string after the call, as many bytes as the string had
 * characters, and fails where that cuts a UTF-8 sequence: so the bytes above 0x7F are turned to '?'.
 */
int MEGENCOM32_EscrevernoDispositivo(const char *sPort, char *sBuffer, int lNumBytes, int *lBytesEscritos)
{
    Porta *p = acha_porta(sPort);
    int ret = 0, n = 0;
    *lBytesEscritos = 0;
    if (!p) ret = EBADF;
    else if (lNumBytes < 0) ret = EINVAL;
    unsigned char *dados = calloc(lNumBytes > 0 ? lNumBytes : 1, 1);
    const unsigned char *s = (const unsigned char *)sBuffer;
    while (!ret && n < lNumBytes && *s) {
        unsigned int c = *s++;
        if (c >= 0xC0 && c < 0xE0 && (*s & 0xC0) == 0x80) c = ((c & 0x1F) << 6) | (*s++ & 0x3F);
        else if (c >= 0x80) { /* beyond U+00FF: no single byte stands for it */
            while ((*s & 0xC0) == 0x80) s++;
            c = '?';
        }
        dados[n++] = (unsigned char)c;
    }
    for (char *b = sBuffer; *b; b++)
        if (*b & 0x80) *b = '?';
    long fim = agora_ms() + (p ? p->timeout_tx : 0);
    int escritos = 0;
    while (!ret && escritos < lNumBytes) {
        long resta = fim - agora_ms();
        struct pollfd pf = {p->fd, POLLOUT, 0};
        if (resta <= 0 || poll(&pf, 1, (int)resta) == 0) break; /* a timeout: what was written */
        ssize_t w = write(p->fd, dados + escritos, lNumBytes - escritos);
        if (w < 0 && errno != EAGAIN && errno != EINTR) ret = errno;
        else if (w > 0) escritos += w;
    }
    *lBytesEscritos = escritos;
    registra("EscrevernoDispositivo", sPort, dados, escritos, ret);
    free(dados);
    return ret;
}

/*
 * Reads one byte at a time into the caller's string of NULs, which Mono decodes back as UTF-8, one byte a
 * character: a byte above 0x7F can't stand there alone, and goes with bit 7 cleared.
 */
int MEGENCOM32_LeroDispositivo(const char *sPort, char *sBuffer, int lNumBytes, int *lBytesLidos)
{
    Porta *p = acha_porta(sPort);
    int ret = p ? 0 : EBADF;
    unsigned char c = 0;
    *lBytesLidos = 0;
    if (p && lNumBytes > 0) {
        struct pollfd pf = {p->fd, POLLIN, 0};
        int r = poll(&pf, 1, p->timeout_rx);
        if (r < 0) ret = errno;
        else if (r > 0) {
            ssize_t n = read(p->fd, &c, 1);
            if (n < 0) ret = errno;
            else if (n == 1) { sBuffer[0] = (char)(c & 0x7F); *lBytesLidos = 1; }
        }
    }
    registra("LeroDispositivo", sPort, &c, *lBytesLidos, ret);
    return ret;
}

/*
 * The port's status lines: LPGETSTATUS on lp devices; on a serial line the modem lines, mapped to the
 * bits that the form reads for serial and USB (128 busy: CTS down; 16 off line: DSR down); 0 where the
 * device has no such lines, as a pty.
 */
int MEGENCOM32_StatusDoDispositivo(const char *sPort, unsigned char *sStatus)
{
    Porta *p = acha_porta(sPort);
    int ret = p ? 0 : EBADF, st = 0, linhas = 0;
    if (p) {
        if (ioctl(p->fd, LPGETSTATUS, &st) != 0) {
            st = 0;
            if (ioctl(p->fd, TIOCMGET, &linhas) == 0)
                st = ((linhas & TIOCM_CTS) ? 0 : 128) | ((linhas & TIOCM_DSR) ? 0 : 16);
        }
        *sStatus = (unsigned char)st;
    }
    registra("StatusDoDispositivo", sPort, sStatus, p ? 1 : 0, ret);
    return ret;
}

/* Checks the port; it sends nothing of its own. */
int MEGENCOM32_PreparaImpressao(const char *sPort)
{
    Porta *p = acha_porta(sPort);
    int ret = p ? (fcntl(p->fd, F_GETFL) < 0 ? errno : 0) : EBADF;
    registra("PreparaImpressao", sPort, NULL, 0, ret);
    return ret;
}

/* Waits, within pcTimeout ms, until what was written has left the port. */
int MEGENCOM32_AguardaImpressao(const char *sPort, int pcTimeout)
{
    Porta *p = acha_porta(sPort);
    int ret = p ? ETIMEDOUT : EBADF, pendentes = 0;
    long fim = agora_ms() + pcTimeout;
    while (p) {
        if (ioctl(p->fd, TIOCOUTQ, &pendentes) != 0 || pendentes == 0) { ret = 0; break; }
        if (agora_ms() >= fim) break;
        usleep(10000);
    }
    if (!ret && p && isatty(p->fd)) tcdrain(p->fd);
    registra("AguardaImpressao", sPort, NULL, 0, ret);
    return ret;
}

int MEGENCOM32_AtivarLOG(int lCamada, int lNivel)
{
    if (lCamada < 0 || lCamada >= CAMADAS || lNivel < 0 || lNivel > 4) return EINVAL;
    for (int c = 0; c < CAMADAS; c++)
        if (c == lCamada || lCamada == 3) log_nivel[c] = lNivel;
    return 0;
}

int MEGENCOM32_DesativarLOG(int lCamada)
{
    if (lCamada < 0 || lCamada >= CAMADAS) return EINVAL;
    for (int c = 0; c < CAMADAS; c++)
        if (c == lCamada || lCamada == 3) log_nivel[c] = -1;
    return 0;
}
