/* Stand-in for Windows' Gdi32.dll (the display device), which Mono cannot load here: a display
   device context whose GetDeviceCaps answers 96 pixels per inch, the Windows default, and that
   DeleteDC releases. Built by gdi32.targets into libGdi32.so beside each program, where Mono
   looks for "Gdi32.dll". */
#include <stdint.h>

#define LOGPIXELSX 88
#define LOGPIXELSY 90

static int display;

void *CreateDC(const uint16_t *driver, const uint16_t *device, const uint16_t *output, void *devMode)
{
    return &display;
}

int GetDeviceCaps(void *hdc, int index)
{
    if (hdc == &display && (index == LOGPIXELSX || index == LOGPIXELSY))
        return 96;
    return 0;
}

int DeleteDC(void *hdc)
{
    return hdc == &display;
}
