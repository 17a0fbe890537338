/* Stand-in for the Windows user32 library: only SetWindowPos, which CaldaTro's ShowForm calls.
   There is no Windows window manager here, so it reports the call and returns non-zero. */
#include <stdio.h>

int SetWindowPos(int hwnd, int insertAfter, int x, int y, int cx, int cy, int flags)
{
    fprintf(stderr, "user32 stand-in: SetWindowPos(%d, %d, %d, %d, %d, %d, %d)\n", hwnd, insertAfter, x, y, cx, cy, flags);
    return 1;
}
