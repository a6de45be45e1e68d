/* Stand-in for the Windows DLL gdi32 for running under Mono on Linux: regions are only
 * handles here, nothing is drawn.
 * Functions: CreateRectRgn, CombineRgn, DeleteObject. */

#define SIMPLEREGION 2

static int next_handle = 1;

/* A new non-zero handle on each call. */
int CreateRectRgn(int x1, int y1, int x2, int y2)
{
    (void)x1; (void)y1; (void)x2; (void)y2;
    return next_handle++;
}

int CombineRgn(int dest, int src1, int src2, int mode)
{
    (void)dest; (void)src1; (void)src2; (void)mode;
    return SIMPLEREGION;
}

int DeleteObject(int h)
{
    (void)h;
    return 1;
}
