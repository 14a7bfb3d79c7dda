/*
 * Stand-in for the Windows library User32 (GetSystemMetrics), which part 007's main window calls at
 * load to size itself. Built as libUser32.so beside the program, where Mono's DllImport of "User32"
 * finds it. The screen size is read from the X display the program runs on (libX11, loaded at run
 * time); the frame, caption and menu sizes are those of the standard Windows look.
 */
#include <dlfcn.h>

typedef void *(*open_display_fn)(const char *);
typedef int (*display_fn)(void *, int);
typedef int (*default_screen_fn)(void *);
typedef int (*close_display_fn)(void *);

#define SM_CXSCREEN 0
#define SM_CYSCREEN 1
#define SM_CYCAPTION 4
#define SM_CYMENU 15
#define SM_CXFRAME 32
#define SM_CYFRAME 33

/* The width (SM_CXSCREEN) or height (SM_CYSCREEN) of the X display's default screen, 0 without one. */
static int screen_size(int index)
{
    void *x11 = dlopen("libX11.so.6", RTLD_LAZY);
    int size = 0;
    if (x11 == 0)
        return 0;
    open_display_fn open_display = (open_display_fn)dlsym(x11, "XOpenDisplay");
    default_screen_fn default_screen = (default_screen_fn)dlsym(x11, "XDefaultScreen");
    display_fn display_size = (display_fn)dlsym(x11, index == SM_CXSCREEN ? "XDisplayWidth" : "XDisplayHeight");
    close_display_fn close_display = (close_display_fn)dlsym(x11, "XCloseDisplay");
    if (open_display && default_screen && display_size && close_display) {
        void *display = open_display(0);
        if (display) {
            size = display_size(display, default_screen(display));
            close_display(display);
        }
    }
    dlclose(x11);
    return size;
}

int GetSystemMetrics(int index)
{
    switch (index) {
    case SM_CXSCREEN:
    case SM_CYSCREEN:
        return screen_size(index);
    case SM_CYCAPTION:
        return 23;
    case SM_CYMENU:
        return 20;
    case SM_CXFRAME:
    case SM_CYFRAME:
        return 4;
    default:
        return 0;
    }
}
