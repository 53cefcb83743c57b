/*
 * Stand-in for the Windows window functions, which can't be had here. SapGuiController.vb declares
 * these three from Lib "user32"; Mono loads libuser32.so from beside SapGuiController.exe.
 * There is no window manager behind them: each writes one line to standard error, naming the
 * function and its arguments, and returns nonzero, as the real functions do on success.
 */
#include <stdio.h>

int ShowWindow(int hWnd, int nCmdShow)
{
    fprintf(stderr, "user32 ShowWindow(hWnd=%d, nCmdShow=%d)\n", hWnd, nCmdShow);
    return 1;
}

int SetForegroundWindow(int hWnd)
{
    fprintf(stderr, "user32 SetForegroundWindow(hWnd=%d)\n", hWnd);
    return 1;
}

int SetWindowPos(int hWnd, int hWndInsertAfter, int X, int Y, int cx, int cy, int uFlags)
{
    fprintf(stderr, "user32 SetWindowPos(hWnd=%d, hWndInsertAfter=%d, X=%d, Y=%d, cx=%d, cy=%d, uFlags=0x%x)\n",
            hWnd, hWndInsertAfter, X, Y, cx, cy, uFlags);
    return 1;
}
