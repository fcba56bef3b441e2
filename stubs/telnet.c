/* Stand-in for the native Windows Telnet library that 001 imports by its c:\ path (mapped by a Mono
 * dllmap in its App.config) and 002 declares by name: a small Telnet client over TCP, with only the
 * four functions the programs call. Sessions are kept under the target's name.
 * Setting: TELNET_STUB_TARGET=host:port, when set, makes every target connect there instead of
 * to its own name on port 23. */
#define _GNU_SOURCE
#include <limits.h>
#include <netdb.h>
#include <poll.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/socket.h>
#include <time.h>
#include <unistd.h>

#define TELNET_OK 0
#define CTargetNotFound (-2)
#define CNotGoodParam (-5)
#define CTimeOutReached (-6)
#define PROMPT_WAIT_MS 10000
#define CHUNK 4096

enum { SE = 240, SB = 250, WILL = 251, WONT = 252, DO = 253, DONT = 254, IAC = 255 };
enum { OPT_ECHO = 1, OPT_SGA = 3 };
enum { IN_DATA, AFTER_IAC, AFTER_VERB, IN_SB, IN_SB_IAC };

typedef struct Session {
    char *name;
    int fd;
    int display;
    int state;
    int verb;
    struct Session *next;
} Session;

static Session *sessions;

static Session *find(const char *name)
{
    Session *s;
    for (s = sessions; s && name; s = s->next)
        if (strcmp(s->name, name) == 0)
            return s;
    return NULL;
}

static void drop(Session *s)
{
    Session **p;
    for (p = &sessions; *p; p = &(*p)->next)
        if (*p == s) {
            *p = s->next;
            break;
        }
    shutdown(s->fd, SHUT_RDWR);
    close(s->fd);
    free(s->name);
    free(s);
}

static long long now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000LL + t.tv_nsec / 1000000;
}

static void send_all(Session *s, const void *data, size_t len)
{
    const char *p = data;
    ssize_t n;
    while (len > 0 && (n = send(s->fd, p, len, MSG_NOSIGNAL)) > 0) {
        p += n;
        len -= n;
    }
}

static void send_line(Session *s, const char *line)
{
    send_all(s, line, strlen(line));
    send_all(s, "\r\n", 2);
}

/* Refuses every option the server asks of us; lets the server echo and suppress go-ahead. */
static void answer(Session *s, int verb, int option)
{
    unsigned char reply[3] = { IAC, 0, (unsigned char)option };
    if (verb == DO)
        reply[1] = WONT;
    else if (verb == WILL)
        reply[1] = (option == OPT_ECHO || option == OPT_SGA) ? DO : DONT;
    else
        return;
    send_all(s, reply, sizeof reply);
}

/* Copies the text of in to out, Telnet commands removed and answered; returns its length. */
static int strip(Session *s, const unsigned char *in, int n, char *out)
{
    int i, len = 0;
    for (i = 0; i < n; i++) {
        int c = in[i];
        switch (s->state) {
        case IN_DATA:
            if (c == IAC)
                s->state = AFTER_IAC;
            else if (c != 0)
                out[len++] = (char)c;
            break;
        case AFTER_IAC:
            s->state = IN_DATA;
            if (c == IAC)
                out[len++] = (char)c;
            else if (c >= WILL && c <= DONT) {
                s->verb = c;
                s->state = AFTER_VERB;
            } else if (c == SB)
                s->state = IN_SB;
            break;
        case AFTER_VERB:
            answer(s, s->verb, c);
            s->state = IN_DATA;
            break;
        case IN_SB:
            if (c == IAC)
                s->state = IN_SB_IAC;
            break;
        case IN_SB_IAC:
            s->state = c == SE ? IN_DATA : IN_SB;
            break;
        }
    }
    return len;
}

/* Waits up to wait_ms for data; puts its text (at most CHUNK bytes) in text and returns its length,
 * 0 when nothing came, -1 when the session has ended. */
static int receive(Session *s, char *text, long long wait_ms)
{
    unsigned char raw[CHUNK];
    struct pollfd p = { s->fd, POLLIN, 0 };
    ssize_t n;
    int len;
    if (poll(&p, 1, wait_ms > INT_MAX ? INT_MAX : (int)wait_ms) <= 0)
        return 0;
    n = recv(s->fd, raw, sizeof raw, 0);
    if (n <= 0)
        return -1;
    len = strip(s, raw, (int)n, text);
    if (s->display && len > 0) {
        fwrite(text, 1, len, stdout);
        fflush(stdout);
    }
    return len;
}

/* Reads the session until needle has arrived (0) or wait_ms have passed or the session ended (-6). */
static int wait_for(Session *s, const char *needle, long long wait_ms, int ignore_case)
{
    size_t keep = strlen(needle), have = 0;
    long long deadline = now_ms() + wait_ms, left;
    char *window;
    int n, ret = CTimeOutReached;
    keep = keep > 0 ? keep - 1 : 0;
    window = malloc(keep + CHUNK + 1);
    window[0] = 0;
    for (;;) {
        if (ignore_case ? strcasestr(window, needle) : strstr(window, needle)) {
            ret = TELNET_OK;
            break;
        }
        if (have > keep) {
            memmove(window, window + have - keep, keep);
            have = keep;
        }
        left = deadline - now_ms();
        if (left <= 0 || (n = receive(s, window + have, left)) < 0)
            break;
        have += n;
        window[have] = 0;
    }
    free(window);
    return ret;
}

static int open_socket(const char *target)
{
    const char *setting = getenv("TELNET_STUB_TARGET");
    char host[256];
    const char *port = "23";
    char *colon;
    struct addrinfo hints, *found, *a;
    int fd = -1;
    snprintf(host, sizeof host, "%s", setting && *setting ? setting : target);
    if (setting && *setting && (colon = strrchr(host, ':')) != NULL) {
        *colon = 0;
        port = colon + 1;
    }
    memset(&hints, 0, sizeof hints);
    hints.ai_socktype = SOCK_STREAM;
    if (getaddrinfo(host, port, &hints, &found) != 0)
        return -1;
    for (a = found; a && fd < 0; a = a->ai_next) {
        fd = socket(a->ai_family, a->ai_socktype, a->ai_protocol);
        if (fd >= 0 && connect(fd, a->ai_addr, a->ai_addrlen) != 0) {
            close(fd);
            fd = -1;
        }
    }
    freeaddrinfo(found);
    return fd;
}

int Connexion(const char *target, const char *login, const char *password, int display, int64_t proto, int64_t rapport)
{
    Session *s;
    int fd, ret = TELNET_OK;
    (void)proto;
    (void)rapport;
    if (!target || !*target || (fd = open_socket(target)) < 0)
        return CTargetNotFound;
    if ((s = find(target)) != NULL)
        drop(s);
    s = calloc(1, sizeof *s);
    s->name = strdup(target);
    s->fd = fd;
    s->display = display == 1;
    s->next = sessions;
    sessions = s;
    if (login && *login) {
        if ((ret = wait_for(s, "login:", PROMPT_WAIT_MS, 1)) == TELNET_OK)
            send_line(s, login);
        if (ret == TELNET_OK && password && *password && (ret = wait_for(s, "password:", PROMPT_WAIT_MS, 1)) == TELNET_OK)
            send_line(s, password);
        if (ret != TELNET_OK)
            drop(s);
    }
    return ret;
}

/* 001 declares capt, size and settings as 32 bits and 002 as 64: only their low 32 bits are read. */
int SendRcvData(const char *target, const char *command, const char *title, const char *comment, int64_t capt, char *buffer, int64_t size, int64_t settings)
{
    Session *s = find(target);
    char text[CHUNK];
    long long deadline = now_ms() + (int)capt, left;
    int n, len = 0;
    (void)title;
    (void)comment;
    (void)settings;
    if (!s)
        return CTargetNotFound;
    if (!buffer || (int)size <= 0)
        return CNotGoodParam;
    send_line(s, command ? command : "");
    while ((left = deadline - now_ms()) > 0 && (n = receive(s, text, left)) >= 0) {
        if (n > (int)size - 1 - len)
            n = (int)size - 1 - len;
        memcpy(buffer + len, text, n);
        len += n;
    }
    buffer[len] = 0;
    return TELNET_OK;
}

int WaitingMessage(const char *target, const char *message, const char *title, const char *comment, int64_t capt)
{
    Session *s = find(target);
    (void)title;
    (void)comment;
    if (!s)
        return CTargetNotFound;
    return wait_for(s, message ? message : "", capt, 0);
}

int CloseAllConnexion(void)
{
    while (sessions)
        drop(sessions);
    return TELNET_OK;
}
