/* Stand-in for the Windows DLL user32 for running under Mono on Linux: there is no
 * window manager to talk to, so these do nothing and report plain results.
 * Functions: SendMessageA, ReleaseCapture, SetWindowRgn, WindowFromPoint, GetCursorPos. */

typedef struct { int x, y; } POINTAPI;

int SendMessageA(int hwnd, int msg, int wparam, int lparam)
{
    (void)hwnd; (void)msg; (void)wparam; (void)lparam;
    return 0;
}

int ReleaseCapture(void)
{
    return 1;
}

int SetWindowRgn(int hwnd, int hrgn, int bRedraw)
{
    (void)hwnd; (void)hrgn; (void)bRedraw;
    return 1;
}

/* No window under the cursor. */
int WindowFromPoint(int x, int y)
{
    (void)x; (void)y;
    return 0;
}

int GetCursorPos(POINTAPI *pt)
{
    pt->x = 0;
    pt->y = 0;
    return 1;
}
