/*
 * Stand-in controller: plays the Ethernet module and the controller (PLC) behind it, for the demo
 * and the tests. It is a plain device stand-in, not a rebuilt controller: it listens on 127.0.0.1
 * at the port on its command line (2002 when none is given), serves several connections at once
 * from one memory and answers the fetch/write telegram that libs5lanlnk.so sends:
 * E, A, M 256 bytes each, T and Z 256 words each, DB and DX 1 to 255 with 256 data words each,
 * all zero at start. DB or DX 0 answers 2, a request past an area's end 3, a malformed header or
 * an unknown ORG 6.
 */
#include <arpa/inet.h>
#include <netinet/in.h>
#include <pthread.h>
#include <signal.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

static unsigned char E[256], A[256], M[256], T[512], Z[512], DB[256][512], DX[256][512];
static pthread_mutex_t Lock = PTHREAD_MUTEX_INITIALIZER;

static int Io(int s, unsigned char *b, size_t n, int Send)
{
    while (n > 0) {
        ssize_t r = Send ? send(s, b, n, MSG_NOSIGNAL) : recv(s, b, n, 0);
        if (r <= 0)
            return 0;
        b += r;
        n -= (size_t)r;
    }
    return 1;
}

static void *Serve(void *Arg)
{
    int s = (int)(intptr_t)Arg;
    unsigned char Req[16], Ans[16] = { 'S', '5', 0x10, 0x01, 0x03, 0, 0x0F, 0x03, 0, 0xFF, 0x07 };
    unsigned char *Data = malloc(0x20000);

    while (Io(s, Req, 16, 0)) {
        int Write = Req[5] == 0x03, Org = Req[8], Block = Org == 1 || Org == 10;
        size_t Unit = Org >= 2 && Org <= 4 ? 1 : 2; /* E, A, M count bytes, the others words */
        size_t Start = (size_t)(Req[10] << 8 | Req[11]) * Unit, n = (size_t)(Req[12] << 8 | Req[13]) * Unit;
        unsigned char *Area = Org == 1 ? DB[Req[9]] : Org == 2 ? M : Org == 3 ? E : Org == 4 ? A
                            : Org == 6 ? Z : Org == 7 ? T : Org == 10 ? DX[Req[9]] : NULL;
        size_t Size = Unit == 1 ? 256 : 512;

        if (Write && !Io(s, Data, n, 0))
            break;
        Ans[5] = Write ? 0x04 : 0x06;
        if (memcmp(Req, "S5\x10\x01\x03", 5) || (Req[5] != 0x03 && Req[5] != 0x05) || Req[6] != 0x03
            || Req[7] != 0x08 || Req[14] != 0xFF || Req[15] != 0x02 || !Area)
            Ans[8] = 6;
        else if (Block && Req[9] == 0)
            Ans[8] = 2;
        else if (Start + n > Size)
            Ans[8] = 3;
        else
            Ans[8] = 0;
        pthread_mutex_lock(&Lock);
        if (Ans[8] == 0 && Write)
            memcpy(Area + Start, Data, n);
        else if (Ans[8] == 0)
            memcpy(Data, Area + Start, n);
        pthread_mutex_unlock(&Lock);
        if (!Io(s, Ans, 16, 1) || (Ans[8] == 0 && !Write && !Io(s, Data, n, 1)))
            break;
    }
    free(Data);
    close(s);
    return NULL;
}

int main(int argc, char **argv)
{
    struct sockaddr_in sa = { .sin_family = AF_INET, .sin_port = htons(argc > 1 ? atoi(argv[1]) : 2002) };
    int l = socket(AF_INET, SOCK_STREAM, 0), On = 1, s;
    pthread_t t;

    signal(SIGPIPE, SIG_IGN);
    sa.sin_addr.s_addr = htonl(INADDR_LOOPBACK);
    setsockopt(l, SOL_SOCKET, SO_REUSEADDR, &On, sizeof On);
    if (bind(l, (struct sockaddr *)&sa, sizeof sa) < 0 || listen(l, 16) < 0) {
        perror("s5plc");
        return 1;
    }
    printf("s5plc: listening on 127.0.0.1:%d\n", ntohs(sa.sin_port));
    fflush(stdout);
    while ((s = accept(l, NULL, NULL)) >= 0) {
        if (pthread_create(&t, NULL, Serve, (void *)(intptr_t)s) == 0)
            pthread_detach(t);
        else
            close(s);
    }
    return 0;
}
