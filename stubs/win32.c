/* Stand-in for the few Windows DLL members the launcher calls (gdi32.dll's GetDeviceCaps,
 * user32's ReleaseCapture and SendMessageA). Windows' DLLs can't be had under Mono on Linux:
 * stubs/install builds this file and maps those names to it in ~/.mono/config. */

typedef struct _XDisplay Display;
extern Display *XOpenDisplay(const char *name);
extern int XDefaultScreen(Display *display);
extern int XDisplayWidth(Display *display, int screen);
extern int XDisplayHeight(Display *display, int screen);
extern int XCloseDisplay(Display *display);

#define DESKTOPVERTRES 117
#define DESKTOPHORZRES 118

/* The size in pixels of the X display the program runs on ($DISPLAY); 0 for any other index. */
int GetDeviceCaps(void *hdc, int index)
{
    Display *display;
    int value = 0;

    if (index != DESKTOPHORZRES && index != DESKTOPVERTRES)
        return 0;
    display = XOpenDisplay(0);
    if (!display)
        return 0;
    if (index == DESKTOPHORZRES)
        value = XDisplayWidth(display, XDefaultScreen(display));
    else
        value = XDisplayHeight(display, XDefaultScreen(display));
    XCloseDisplay(display);
    return value;
}

/* There is no Windows mouse capture nor move loop here: both calls only let the caller run on. */
int ReleaseCapture(void)
{
    return 1;
}

int SendMessageA(void *hwnd, int msg, int wParam, int lParam)
{
    return 0;
}
