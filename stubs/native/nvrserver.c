/* A stand-in for the recording server "NVR Stream Server Pro.exe" (a server that commands
   cameras; this one commands none). It owns the window "NVR Stream Server Pro" (a local socket,
   window.h), answers every command (chid, act) sent with WM_COPYDATA with 1 and notes it as a
   line "chid act" in TalkFile, in the client's data folder ($HOME/UltraView Pro, where Mono puts
   MyDocuments). It touches TalkFile at least every 30 seconds: the client takes TalkFile's write
   time as the server's heartbeat. (10,10) shuts the server down. A second copy exits at once. */
#include <fcntl.h>
#include <poll.h>
#include <pwd.h>
#include <sys/file.h>
#include <sys/socket.h>
#include <sys/stat.h>
#include <sys/un.h>
#include <time.h>
#include <unistd.h>
#include "window.h"

#define BEAT 30

static char talk[4096];

/* Appends text (may be "") to TalkFile and sets its write time to now. */
static void talk_write(const char *text, size_t n)
{
    int fd = open(talk, O_WRONLY | O_CREAT | O_APPEND, 0644);
    if (fd < 0)
        return;
    if (write(fd, text, n) < 0 || futimens(fd, NULL) < 0)
        perror(talk);
    close(fd);
}

int main(void)
{
    struct sockaddr_un a = { .sun_family = AF_UNIX };
    char lock[sizeof a.sun_path + 8];
    if (!window_path(a.sun_path, sizeof a.sun_path, "NVR Stream Server Pro"))
        return 1;
    snprintf(lock, sizeof lock, "%s.lock", a.sun_path);
    int lk = open(lock, O_RDWR | O_CREAT, 0600);
    if (lk < 0 || flock(lk, LOCK_EX | LOCK_NB) < 0)
        return 0;

    const char *home = getenv("HOME");
    if (home == NULL || *home == 0) {
        struct passwd *pw = getpwuid(getuid());
        home = pw ? pw->pw_dir : "/";
    }
    snprintf(talk, sizeof talk, "%s/UltraView Pro/TalkFile", home);

    unlink(a.sun_path);
    int srv = socket(AF_UNIX, SOCK_STREAM, 0);
    if (srv < 0 || bind(srv, (struct sockaddr *)&a, sizeof a) < 0 || listen(srv, 16) < 0) {
        perror(a.sun_path);
        return 1;
    }
    talk_write("", 0);
    time_t beat = time(NULL);

    for (;;) {
        struct pollfd p = { .fd = srv, .events = POLLIN };
        long left = BEAT - (long)(time(NULL) - beat);
        if (left <= 0 || poll(&p, 1, (int)left * 1000) <= 0) {
            if (left <= 0) {
                talk_write("", 0);
                beat = time(NULL);
            }
            continue;
        }
        int c = accept(srv, NULL, NULL);
        if (c < 0)
            continue;
        struct window_msg m;
        int32_t cmd[2];
        if (recv(c, &m, sizeof m, MSG_WAITALL) == sizeof m && m.msg == WM_COPYDATA
            && m.cb >= sizeof cmd && recv(c, cmd, sizeof cmd, MSG_WAITALL) == sizeof cmd) {
            char line[32];
            int n = snprintf(line, sizeof line, "%d %d\n", cmd[0], cmd[1]);
            talk_write(line, (size_t)n);
            beat = time(NULL);
            if (cmd[1] == 10) {
                close(srv);
                unlink(a.sun_path);
            }
            int64_t reply = 1;
            send(c, &reply, sizeof reply, MSG_NOSIGNAL);
            if (cmd[1] == 10)
                return 0;
        }
        close(c);
    }
}
