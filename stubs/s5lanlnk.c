/*
 * Stand-in for the native library s5lanlnk.dll that S5LanLnk.S5Lan imports: built as
 * libs5lanlnk.so, which Mono loads for "s5lanlnk.dll". It holds the eleven calls S5Lan.cs
 * declares and talks the fetch/write telegram over TCP to an Ethernet module and the controller
 * behind it (s5plc.c beside this file plays both).
 *
 * Telegram, all numbers high byte first:
 *   request 'S' '5' 10 01 03 OP 03 08 ORG DBNR START(2) LEN(2) FF 02, OP 05 fetch, 03 write,
 *           followed by the data of a write;
 *   answer  'S' '5' 10 01 03 OP 0F 03 ERR FF 07 00 00 00 00 00, followed by the data of a fetch
 *           when ERR is 0.
 */
#include <arpa/inet.h>
#include <errno.h>
#include <fcntl.h>
#include <math.h>
#include <netinet/in.h>
#include <poll.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <sys/time.h>
#include <unistd.h>

#define E_TIMEOUT (-1)
#define E_SOCKERR (-7)
#define E_TYPE_NOTSUPPORTED (-10)
#define MAXREF 64

enum { BYTE, WORD, DWORD, REAL };

static int Socks[MAXREF]; /* socket + 1, 0 while the handle is free */
static int SockErr[MAXREF];
static int OpenErr;       /* error number of the last failed open */
static pthread_mutex_t Lock = PTHREAD_MUTEX_INITIALIZER;

static int Valid(int Ref)
{
    return Ref >= 0 && Ref < MAXREF && Socks[Ref];
}

static void SetTimeout(int s, int Opt, unsigned Ms)
{
    struct timeval tv = { Ms / 1000, (Ms % 1000) * 1000 };
    setsockopt(s, SOL_SOCKET, Opt, &tv, sizeof tv);
}

int S5LanOpen(const char *IPAdr, unsigned Port, unsigned RxTimeout, unsigned TxTimeout, unsigned ConnectTimeout)
{
    struct sockaddr_in sa = { .sin_family = AF_INET, .sin_port = htons(Port) };
    int Ref, s, Err = 0, Res = E_SOCKERR;

    if (Port > 0xFFFF || inet_pton(AF_INET, IPAdr, &sa.sin_addr) != 1) {
        OpenErr = EINVAL;
        return E_SOCKERR;
    }
    s = socket(AF_INET, SOCK_STREAM, 0);
    if (s < 0) {
        OpenErr = errno;
        return E_SOCKERR;
    }
    fcntl(s, F_SETFL, O_NONBLOCK);
    if (connect(s, (struct sockaddr *)&sa, sizeof sa) < 0) {
        if (errno != EINPROGRESS) {
            Err = errno;
        } else {
            struct pollfd p = { s, POLLOUT, 0 };
            socklen_t Len = sizeof Err;
            int n = poll(&p, 1, ConnectTimeout ? (int)ConnectTimeout : -1);
            if (n == 0) {
                Err = ETIMEDOUT;
                Res = E_TIMEOUT;
            } else if (n < 0) {
                Err = errno;
            } else {
                getsockopt(s, SOL_SOCKET, SO_ERROR, &Err, &Len);
            }
        }
    }
    fcntl(s, F_SETFL, 0);
    SetTimeout(s, SO_RCVTIMEO, RxTimeout);
    SetTimeout(s, SO_SNDTIMEO, TxTimeout);

    pthread_mutex_lock(&Lock);
    for (Ref = 0; Ref < MAXREF && Socks[Ref]; Ref++)
        ;
    if (!Err && Ref == MAXREF)
        Err = EMFILE;
    if (Err) {
        OpenErr = Err;
        close(s);
    } else {
        Socks[Ref] = s + 1;
        SockErr[Ref] = 0;
        Res = Ref;
    }
    pthread_mutex_unlock(&Lock);
    return Res;
}

int S5LanClose(int Ref)
{
    int Res = E_SOCKERR;
    pthread_mutex_lock(&Lock);
    if (Valid(Ref)) {
        close(Socks[Ref] - 1);
        Socks[Ref] = 0;
        Res = 0;
    }
    pthread_mutex_unlock(&Lock);
    return Res;
}

int S5LanGetSockErr(int Ref)
{
    return Ref < 0 ? OpenErr : Ref < MAXREF ? SockErr[Ref] : 0;
}

/* Sends or receives all n bytes; 0, E_TIMEOUT or E_SOCKERR. */
static int Io(int Ref, unsigned char *b, size_t n, int Send)
{
    while (n > 0) {
        ssize_t r = Send ? send(Socks[Ref] - 1, b, n, MSG_NOSIGNAL) : recv(Socks[Ref] - 1, b, n, 0);
        if (r <= 0) {
            if (r < 0 && errno == EINTR)
                continue;
            if (r < 0 && (errno == EAGAIN || errno == EWOULDBLOCK)) {
                SockErr[Ref] = ETIMEDOUT;
                return E_TIMEOUT;
            }
            SockErr[Ref] = r < 0 ? errno : ECONNRESET;
            return E_SOCKERR;
        }
        b += r;
        n -= (size_t)r;
    }
    return 0;
}

/* The controller's real: exponent byte, then a 24-bit mantissa m; value m * 2^(e-23). */
static void ToReal(double v, unsigned char *d)
{
    int e = 0;
    long m = 0;
    if (v != 0) {
        m = lround(ldexp(frexp(v, &e), 23));
        if (labs(m) == 1L << 23) {
            m /= 2;
            e++;
        }
        if (e < -128) {
            m = e = 0;
        } else if (e > 127) {
            e = 127;
            m = v < 0 ? -(1L << 23) : (1L << 23) - 1;
        }
    }
    d[0] = (unsigned char)e;
    d[1] = (unsigned char)(m >> 16);
    d[2] = (unsigned char)(m >> 8);
    d[3] = (unsigned char)m;
}

static double FromReal(const unsigned char *d)
{
    long m = (long)d[1] << 16 | d[2] << 8 | d[3];
    if (m & 0x800000)
        m -= 1L << 24;
    return ldexp((double)m, (signed char)d[0] - 23);
}

/* One telegram: Anz elements of Kind between Buf (machine order) and the area Typ. */
static int Transfer(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, int Kind, int Write, void *Buf)
{
    int Org = Typ == 'D' ? 1 : Typ == 'M' ? 2 : Typ == 'E' ? 3 : Typ == 'A' ? 4
            : Typ == 'Z' ? 6 : Typ == 'T' ? 7 : Typ == 'X' ? 10 : 0;
    int Bytes = Org >= 2 && Org <= 4, Block = Org == 1 || Org == 10, Timer = Org == 6 || Org == 7;
    unsigned Size = Kind == BYTE ? 1 : Kind == WORD || Timer ? 2 : 4; /* bytes of one element in the telegram */
    uint64_t n = (uint64_t)Anz * Size, Len = Bytes ? n : n / 2;
    unsigned char Req[16] = { 'S', '5', 0x10, 0x01, 0x03, Write ? 0x03 : 0x05, 0x03, 0x08 }, Ans[16], *Data;
    unsigned i;
    int Res;

    if (!Org || (Kind == BYTE && !Bytes) || (Kind == REAL && Timer) || (Block && DBNr > 255) || Ab > 0xFFFF || Len > 0xFFFF)
        return E_TYPE_NOTSUPPORTED;
    if (!Valid(Ref))
        return E_SOCKERR;
    Req[8] = (unsigned char)Org;
    Req[9] = (unsigned char)(Block ? DBNr : 0);
    Req[10] = (unsigned char)(Ab >> 8);
    Req[11] = (unsigned char)Ab;
    Req[12] = (unsigned char)(Len >> 8);
    Req[13] = (unsigned char)Len;
    Req[14] = 0xFF;
    Req[15] = 0x02;
    Data = malloc(n + 1);
    for (i = 0; Write && i < Anz; i++) {
        unsigned char *d = Data + (size_t)i * Size;
        uint32_t v = Kind == BYTE ? ((uint8_t *)Buf)[i] : Kind == WORD ? ((uint16_t *)Buf)[i] : Kind == DWORD ? ((uint32_t *)Buf)[i] : 0;
        if (Kind == REAL)
            ToReal(((double *)Buf)[i], d);
        else if (Size == 1)
            d[0] = (unsigned char)v;
        else if (Size == 2)
            d[0] = (unsigned char)(v >> 8), d[1] = (unsigned char)v;
        else
            d[0] = (unsigned char)(v >> 24), d[1] = (unsigned char)(v >> 16), d[2] = (unsigned char)(v >> 8), d[3] = (unsigned char)v;
    }
    Res = Io(Ref, Req, 16, 1);
    if (!Res && Write)
        Res = Io(Ref, Data, n, 1);
    if (!Res)
        Res = Io(Ref, Ans, 16, 0);
    if (!Res)
        Res = Ans[8];
    if (!Res && !Write)
        Res = Io(Ref, Data, n, 0);
    for (i = 0; !Res && !Write && i < Anz; i++) {
        unsigned char *d = Data + (size_t)i * Size;
        uint32_t v = Size == 1 ? d[0] : Size == 2 ? (uint32_t)d[0] << 8 | d[1]
                   : (uint32_t)d[0] << 24 | (uint32_t)d[1] << 16 | (uint32_t)d[2] << 8 | d[3];
        if (Kind == REAL)
            ((double *)Buf)[i] = FromReal(d);
        else if (Kind == BYTE)
            ((uint8_t *)Buf)[i] = (uint8_t)v;
        else if (Kind == WORD)
            ((uint16_t *)Buf)[i] = (uint16_t)v;
        else
            ((uint32_t *)Buf)[i] = v;
    }
    free(Data);
    return Res;
}

int S5LanRdB(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, BYTE, 0, Buf);
}

int S5LanWrB(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, BYTE, 1, Buf);
}

int S5LanRdW(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, WORD, 0, Buf);
}

int S5LanWrW(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, WORD, 1, Buf);
}

int S5LanRdDW(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, DWORD, 0, Buf);
}

int S5LanWrDW(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, DWORD, 1, Buf);
}

int S5LanRdReal(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, REAL, 0, Buf);
}

int S5LanWrReal(int Ref, unsigned Typ, unsigned DBNr, unsigned Ab, unsigned Anz, void *Buf)
{
    return Transfer(Ref, Typ, DBNr, Ab, Anz, REAL, 1, Buf);
}
