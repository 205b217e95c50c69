/* Stand-in for the two calls that TahoeGUI makes to the Windows window manager (user32.dll),
   which Mono on Linux does not have. App.config maps user32.dll here. The window styles are kept
   per window handle in a small table, so GetWindowLong returns what SetWindowLong stored. */
#include <stdint.h>

#define SLOTS 64
static intptr_t handles[SLOTS];
static int indexes[SLOTS];
static intptr_t values[SLOTS];

static int slot(intptr_t hwnd, int index, int add)
{
    for (int i = 0; i < SLOTS; i++)
        if (handles[i] == hwnd && indexes[i] == index) return i;
    if (!add) return -1;
    for (int i = 0; i < SLOTS; i++)
        if (handles[i] == 0) { handles[i] = hwnd; indexes[i] = index; values[i] = 0; return i; }
    return -1;
}

int GetWindowLong(intptr_t hwnd, int index)
{
    int i = slot(hwnd, index, 0);
    return i < 0 ? 0 : (int)values[i];
}

int SetWindowLong(intptr_t hwnd, int index, intptr_t value)
{
    int i = slot(hwnd, index, 1);
    if (i < 0) return 0;
    int previous = (int)values[i];
    values[i] = value;
    return previous;
}
