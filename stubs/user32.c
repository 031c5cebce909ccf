/*
 * Stand-in for Windows' User32.dll on machines that are not Windows (see the README).
 * Main imports RegisterHotKey and UnregisterHotKey from "User32.dll"; Mono looks for
 * libUser32.dll.so beside the exe, which the build makes from this file. Both calls are
 * accepted and report success. No hotkey is really grabbed, so no WM_HOTKEY is sent:
 * the tests send that message to the form themselves.
 */
int RegisterHotKey(void *hwnd, int id, int fsModifiers, int vk)
{
    (void)hwnd; (void)id; (void)fsModifiers; (void)vk;
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    (void)hwnd; (void)id;
    return 1;
}
