/* Shared by the stand-ins for user32.dll (user32.c) and for the program "NVR Stream Server Pro"
   (nvrserver.c): on this system a window title stands for a Unix-domain socket of that name in
   $XDG_RUNTIME_DIR (or /tmp), served by the program that owns the window.
   A message is one connection: the header below, then cb bytes of WM_COPYDATA payload; the
   owner answers with the message's result as an int64. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>

#define WM_COPYDATA 0x4A

struct window_msg {
    uint32_t msg;    /* message number (WM_COPYDATA) */
    uint32_t cb;     /* COPYDATASTRUCT.cbData: payload bytes that follow */
    uint64_t wparam;
    uint64_t data;   /* COPYDATASTRUCT.dwData */
};

/* The socket path of the window with this title; 0 when it does not fit. */
static int window_path(char *out, size_t n, const char *title)
{
    const char *dir = getenv("XDG_RUNTIME_DIR");
    if (dir == NULL || *dir == 0)
        dir = "/tmp";
    return snprintf(out, n, "%s/%s.window", dir, title) < (int)n;
}
