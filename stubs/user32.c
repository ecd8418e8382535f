/* Stand-in for the two user32.dll calls that UtilityTextBox.ReadOnly makes (GetWindow, SendMessage).
 * Windows DLLs are not on these machines; Mono loads this libuser32.so for "user32.dll" when it sits
 * beside the calling assembly. A Mono text box has no native child window, so GetWindow answers none,
 * and SendMessage to no window does nothing and returns 0, as user32 does.
 * Build: gcc -shared -fPIC -o libuser32.so user32.c */
#include <stdint.h>

void *GetWindow(void *hWnd, int32_t wCmd)
{
    (void)hWnd;
    (void)wCmd;
    return 0;
}

int32_t SendMessage(void *hWnd, int32_t msg, int32_t wParam, int32_t lParam)
{
    (void)hWnd;
    (void)msg;
    (void)wParam;
    (void)lParam;
    return 0;
}
