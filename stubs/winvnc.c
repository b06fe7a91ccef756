/* Stand-in for winvnc, the remote-support session that ZSoporteCliente.exe starts; the real one
   can't be had here. It connects to IP:Port (its two arguments) and stays until the other side
   closes or its parent dies (PR_SET_PDEATHSIG), then ends. Native, so that Form1.t_Tick sees a
   process named winvnc (a managed one is seen as mono-sgen). */
#include <netdb.h>
#include <signal.h>
#include <stdio.h>
#include <sys/prctl.h>
#include <sys/socket.h>
#include <unistd.h>

int main(int argc, char **argv)
{
    struct addrinfo hints = {0}, *ai;
    char buf[256];
    int s;

    prctl(PR_SET_PDEATHSIG, SIGTERM);
    if (argc < 3) {
        fprintf(stderr, "uso: winvnc IP Port\n");
        return 2;
    }
    hints.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(argv[1], argv[2], &hints, &ai) != 0) {
        fprintf(stderr, "winvnc: no se encuentra %s\n", argv[1]);
        return 1;
    }
    s = socket(ai->ai_family, SOCK_STREAM, 0);
    if (s < 0 || connect(s, ai->ai_addr, ai->ai_addrlen) < 0) {
        perror("winvnc");
        return 1;
    }
    printf("winvnc: conectado a %s:%s\n", argv[1], argv[2]);
    fflush(stdout);
    while (read(s, buf, sizeof buf) > 0)
        ;
    printf("winvnc: desconectado\n");
    return 0;
}
