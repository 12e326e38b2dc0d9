/* Stand-in for GetKeyboardLayoutName of user32, a Windows DLL. Built as libuser32.so beside
 * App.exe, where Mono finds it. It reports the layout id given in the environment variable
 * KEYBOARD_LAYOUT (eight hex digits, such as 0000041F), else 00000409 (US English). */
#include <stdlib.h>
#include <string.h>

int GetKeyboardLayoutName(char *klid)
{
    const char *layout = getenv("KEYBOARD_LAYOUT");
    if (layout == NULL || *layout == '\0')
        layout = "00000409";
    strncpy(klid, layout, 8);
    klid[8] = '\0';
    return 1;
}
