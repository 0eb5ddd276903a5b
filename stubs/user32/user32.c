/* Stand-in for the two user32.dll calls that ShadeForm and TabForm make (GetWindowLong and
 * SetWindowLong), which Windows alone provides. Mono maps user32.dll here through
 * DesktopContactsBaseForms.dll.config. It keeps each window's values, so GetWindowLong returns
 * what SetWindowLong stored (0 before that); it changes no window. */
#include <pthread.h>

#define MAX_VALUES 256

static struct { int hwnd, index, value; } values[MAX_VALUES];
static int count;
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

static int find(int hwnd, int index)
{
    for (int i = 0; i < count; i++)
        if (values[i].hwnd == hwnd && values[i].index == index)
            return i;
    return -1;
}

int GetWindowLong(int hwnd, int index)
{
    pthread_mutex_lock(&lock);
    int i = find(hwnd, index);
    int value = i < 0 ? 0 : values[i].value;
    pthread_mutex_unlock(&lock);
    return value;
}

int SetWindowLong(int hwnd, int index, int value)
{
    pthread_mutex_lock(&lock);
    int i = find(hwnd, index);
    int previous = i < 0 ? 0 : values[i].value;
    if (i < 0 && count < MAX_VALUES) {
        i = count++;
        values[i].hwnd = hwnd;
        values[i].index = index;
    }
    if (i >= 0)
        values[i].value = value;
    pthread_mutex_unlock(&lock);
    return previous;
}
