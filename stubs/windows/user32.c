/* Stand-in for Windows' user32.dll, built as libuser32.so beside WinMaster.exe, where Mono looks
   for it. Only what Class_Function calls: SystemParametersInfo with SPI_GETDESKWALLPAPER, whose
   desktop takes its wallpaper's path from the environment variable WALLPAPER (empty when unset, as
   Windows answers with no wallpaper), and DestroyIcon, for an icon of the shell32 stand-in, which
   on Mono is a libgdiplus bitmap. */
#include <stdio.h>
#include <stdlib.h>

#define SPI_GETDESKWALLPAPER 0x0073

extern int GdipDisposeImage(void *image);

int SystemParametersInfo(unsigned int uAction, unsigned int uParam, char *lpvParam, unsigned int init)
{
    const char *wallpaper = getenv("WALLPAPER");
    if (uAction != SPI_GETDESKWALLPAPER)
        return 0;
    snprintf(lpvParam, uParam, "%s", wallpaper ? wallpaper : "");
    return 1;
}

int DestroyIcon(void *icon)
{
    return icon != NULL && GdipDisposeImage(icon) == 0;
}
