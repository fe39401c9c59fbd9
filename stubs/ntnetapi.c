/* Stand-in for the dongle maker's native network client library (NTNETAPI.dll), built as
 * libNTNETAPI.so. Each call but Connect and DisConnect sends one request line to the stand-in
 * dongle server (DongleServer.vb) and reads its answer line: the code, then any data, in hex
 * for memory. */
#include <netdb.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <unistd.h>

#define NO_CONNECTION -1

static FILE *in, *out;

int NTNetDisConnect(void)
{
    if (!in)
        return NO_CONNECTION;
    fclose(in);
    fclose(out);
    in = out = NULL;
    return 0;
}

int NTNetConnect(const char *host, int port)
{
    struct addrinfo hints = {0}, *found, *ai;
    char service[16];
    int fd = -1;

    NTNetDisConnect();
    hints.ai_socktype = SOCK_STREAM;
    snprintf(service, sizeof service, "%d", port);
    if (getaddrinfo(host, service, &hints, &found))
        return NO_CONNECTION;
    for (ai = found; ai && fd < 0; ai = ai->ai_next) {
        fd = socket(ai->ai_family, ai->ai_socktype, ai->ai_protocol);
        if (fd >= 0 && connect(fd, ai->ai_addr, ai->ai_addrlen)) {
            close(fd);
            fd = -1;
        }
    }
    freeaddrinfo(found);
    if (fd < 0)
        return NO_CONNECTION;
    in = fdopen(fd, "r");
    out = fdopen(dup(fd), "w");
    return 0;
}

/* Sends the request that fmt and bytes[0..count) make, and returns the answer's code; *data, when
 * given, points at what follows the code. */
static int request(char **data, const unsigned char *bytes, int count, const char *fmt, ...)
{
    static char answer[1024];
    va_list args;
    int i;

    if (!in)
        return NO_CONNECTION;
    va_start(args, fmt);
    vfprintf(out, fmt, args);
    va_end(args);
    for (i = 0; i < count; i++)
        fprintf(out, "%02X", bytes[i]);
    if (fputc('\n', out) == EOF || fflush(out) || !fgets(answer, sizeof answer, in))
        return NO_CONNECTION;
    return (int)strtol(answer, data, 10);
}

int NTNetFind(const char *ntCode)
{
    return request(NULL, NULL, 0, "FIND %s", ntCode);
}

int NTNetGetHardwareID(char *buf)
{
    char *data;
    int code = request(&data, NULL, 0, "HWID");
    if (code == 0)
        memcpy(buf, data + 1, strcspn(data + 1, "\r\n"));
    return code;
}

int NTNetLogin(const char *password)
{
    return request(NULL, NULL, 0, "LOGIN %s", password);
}

int NTNetRead(int start, int count, unsigned char *buf)
{
    char *data;
    int i, code = request(&data, NULL, 0, "READ %d %d", start, count);
    for (i = 0; code == 0 && i < count && sscanf(data + 1 + 2 * i, "%2hhx", buf + i) == 1; i++)
        ;
    return code;
}

int NTNetWrite(int start, int count, const unsigned char *buf)
{
    return request(NULL, buf, count, "WRITE %d %d ", start, count);
}

int NTNetLogout(void)
{
    return request(NULL, NULL, 0, "LOGOUT");
}
