/* Stand-in for user32 SetWindowPos, the one user32 function MelnoRex calls: not Microsoft's code.
   Built as libuser32.so. Window placement is left to the desktop here, so it reports success. */
#include <stdint.h>

int SetWindowPos(int32_t hwnd, int32_t hwndInsertAfter, int32_t x, int32_t y, int32_t cx, int32_t cy, int32_t flags)
{
    return 1;
}
