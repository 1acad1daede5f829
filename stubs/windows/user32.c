/* Stand-in for Windows' user32.dll, built as libuser32.so beside WinMaster.exe, where Mono looks
   for it. Only SystemParametersInfo with SPI_GETDESKWALLPAPER, which Class_Function calls: this
   stand-in's desktop takes its wallpaper's path from the environment variable WALLPAPER (empty
   when unset, as Windows answers with no wallpaper). */
#include <stdio.h>
#include <stdlib.h>

#define SPI_GETDESKWALLPAPER 0x0073

int SystemParametersInfo(unsigned int uAction, unsigned int uParam, char *lpvParam, unsigned int init)
{
    const char *wallpaper = getenv("WALLPAPER");
    if (uAction != SPI_GETDESKWALLPAPER)
        return 0;
    snprintf(lpvParam, uParam, "%s", wallpaper ? wallpaper : "");
    return 1;
}
