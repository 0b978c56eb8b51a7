/* Stand-in for Windows' user32, which these machines don't have: only the two calls that Form1
   makes, built into libuser32.so beside draranor.exe when not building on Windows, so that Mono
   loads it for "user32". Both report success; no key is grabbed, so WM_HOTKEY never comes. */

int RegisterHotKey(void *hWnd, int id, int fsModifiers, int vk)
{
    (void)hWnd; (void)id; (void)fsModifiers; (void)vk;
    return 1;
}

int UnregisterHotKey(void *hWnd, int id)
{
    (void)hWnd; (void)id;
    return 1;
}
