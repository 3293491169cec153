/* Stand-in for Windows' user32.dll, for Mono on Linux: only SendMessageW, which the email
   dialog calls to set cue texts. Cue texts are not drawn here; it does nothing and returns 0. */
#include <stdint.h>

intptr_t SendMessageW(void *hWnd, uint32_t msg, intptr_t wParam, const void *lParam)
{
    (void)hWnd; (void)msg; (void)wParam; (void)lParam;
    return 0;
}
