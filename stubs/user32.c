/* Stand-in for Windows' user32.dll display-mode call, which Linux lacks. Mono loads it as
 * libuser32.so from beside BruceLee.exe. ChangeDisplaySettings keeps the mode it is asked for
 * (the screen itself is not touched) and writes one line on standard error. */
#include <stdio.h>

typedef struct {
    char dmDeviceName[32];
    short dmSpecVersion, dmDriverVersion, dmSize, dmDriverExtra;
    int dmFields, dmPositionX, dmPositionY, dmDisplayOrientation, dmDisplayFixedOutput;
    short dmColor, dmDuplex, dmYResolution, dmTTOption, dmCollate;
    char dmFormName[32];
    short dmLogPixels;
    int dmBitsPerPel, dmPelsWidth, dmPelsHeight, dmDisplayFlags, dmDisplayFrequency;
} DEVMODE;

#define DM_PELSWIDTH 0x80000
#define DM_PELSHEIGHT 0x100000

static int width, height;

int ChangeDisplaySettings(DEVMODE *mode, int flags)
{
    if (mode && (mode->dmFields & DM_PELSWIDTH)) width = mode->dmPelsWidth;
    if (mode && (mode->dmFields & DM_PELSHEIGHT)) height = mode->dmPelsHeight;
    fprintf(stderr, "user32: ChangeDisplaySettings %dx%d\n", width, height);
    return 0;
}
