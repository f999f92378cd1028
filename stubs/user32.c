/* Stand-in for Windows' user32.dll under Mono (built as libuser32.so by stubs/env): the hot key
   calls succeed, no mouse button is reported down, and setting the wallpaper succeeds. */
int RegisterHotKey(void *hwnd, int id, int mods, int vk) { return 1; }
int UnregisterHotKey(void *hwnd, int id) { return 1; }
unsigned GetAsyncKeyState(int vkey) { return 0; }
int SystemParametersInfoA(int action, int param, const char *value, int winini) { return 1; }
