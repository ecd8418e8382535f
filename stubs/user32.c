/* Stand-in for the user32.dll call that UtilityTextBox.ReadOnly makes (SendMessage).
 * Windows DLLs are not on these machines; Mono loads this libuser32.so for "user32.dll" when it sits
 * beside the calling assembly. A Mono text box is no native edit window with an undo buffer, so
 * SendMessage does nothing and returns 0.
 * Build: gcc -shared -fPIC -o libuser32.so user32.c */
#include <stdint.h>

int32_t SendMessage(void *hWnd, int32_t msg, int32_t wParam, int32_t lParam)
{
    (void)hWnd;
    (void)msg;
    (void)wParam;
    (void)lParam;
    return 0;
}
