/* A stand-in for user32.dll (FindWindowW, SendMessageW, the Unicode entries the client's Module1
   declares, with UTF-16 strings): a window title stands for a local socket of that name (window.h).
   FindWindowW returns a handle when a program listens there; SendMessageW with WM_COPYDATA sends
   the COPYDATASTRUCT's payload there and returns the reply. */
#include <string.h>
#include <unistd.h>
#include <sys/socket.h>
#include <sys/un.h>
#include "window.h"

typedef struct {
    uintptr_t dwData;
    uint32_t cbData;
    void *lpData;
} COPYDATASTRUCT;

/* Handle n stands for the title windows[n - 1]. */
static char *windows[64];
static int nwindows;

static int connect_window(const char *title)
{
    struct sockaddr_un a = { .sun_family = AF_UNIX };
    if (!window_path(a.sun_path, sizeof a.sun_path, title))
        return -1;
    int fd = socket(AF_UNIX, SOCK_STREAM, 0);
    if (fd >= 0 && connect(fd, (struct sockaddr *)&a, sizeof a) < 0) {
        close(fd);
        fd = -1;
    }
    return fd;
}

static int send_all(int fd, const void *p, size_t n)
{
    for (ssize_t k; n > 0; p = (const char *)p + k, n -= k)
        if ((k = send(fd, p, n, MSG_NOSIGNAL)) <= 0)
            return 0;
    return 1;
}

/* The class name is not used (the client passes none). */
intptr_t FindWindowW(const uint16_t *lpClassName, const uint16_t *lpWindowName)
{
    char title[256];
    size_t n = 0;
    (void)lpClassName;
    if (lpWindowName == NULL)
        return 0;
    for (const uint16_t *s = lpWindowName; *s && n < sizeof title - 4; s++) {
        if (*s < 0x80)
            title[n++] = (char)*s;
        else if (*s < 0x800) {
            title[n++] = (char)(0xC0 | *s >> 6);
            title[n++] = (char)(0x80 | (*s & 0x3F));
        } else {
            title[n++] = (char)(0xE0 | *s >> 12);
            title[n++] = (char)(0x80 | (*s >> 6 & 0x3F));
            title[n++] = (char)(0x80 | (*s & 0x3F));
        }
    }
    title[n] = 0;
    int fd = connect_window(title);
    if (fd < 0)
        return 0;
    close(fd);
    for (int i = 0; i < nwindows; i++)
        if (strcmp(windows[i], title) == 0)
            return i + 1;
    if (nwindows == (int)(sizeof windows / sizeof windows[0]))
        return 0;
    windows[nwindows++] = strdup(title);
    return nwindows;
}

intptr_t SendMessageW(intptr_t hWnd, uint32_t Msg, uintptr_t wParam, intptr_t lParam)
{
    if (Msg != WM_COPYDATA || hWnd < 1 || hWnd > nwindows)
        return 0;
    const COPYDATASTRUCT *cds = (const COPYDATASTRUCT *)lParam;
    int fd = connect_window(windows[hWnd - 1]);
    if (fd < 0)
        return 0;
    struct window_msg m = { Msg, cds->cbData, wParam, cds->dwData };
    int64_t reply = 0;
    if (send_all(fd, &m, sizeof m) && send_all(fd, cds->lpData, cds->cbData)
        && recv(fd, &reply, sizeof reply, MSG_WAITALL) != sizeof reply)
        reply = 0;
    close(fd);
    return (intptr_t)reply;
}
