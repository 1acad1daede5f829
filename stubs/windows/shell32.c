/* Stand-in for Windows' shell32.dll, built as libshell32.so beside WinMaster.exe, where Mono looks
   for it. Only ExtractIconEx, which Class_Function calls. On Mono an HICON is a libgdiplus bitmap,
   so an icon or picture file that libgdiplus reads holds one icon, index 0; "\" in a path is
   read as "/". */
#include <iconv.h>
#include <string.h>

extern int GdipCreateBitmapFromFile(const unsigned short *filename, void **bitmap);
extern int GdipCreateHICONFromBitmap(void *bitmap, void **hicon);
extern int GdipDisposeImage(void *image);

/* The file as a libgdiplus bitmap, or NULL when libgdiplus can't read it. */
static void *load_bitmap(const char *file)
{
    char name[4096], *in = name;
    unsigned short wide[4096] = {0};
    char *out = (char *)wide;
    size_t in_left = strlen(file), out_left = sizeof wide - 2;
    void *bitmap = NULL;
    if (in_left >= sizeof name)
        return NULL;
    strcpy(name, file);
    for (char *c = name; *c; c++)
        if (*c == '\\')
            *c = '/';
    iconv_t utf16 = iconv_open("UTF-16LE", "UTF-8");
    size_t converted = iconv(utf16, &in, &in_left, &out, &out_left);
    iconv_close(utf16);
    if (converted == (size_t)-1 || GdipCreateBitmapFromFile(wide, &bitmap) != 0)
        return NULL;
    return bitmap;
}

int ExtractIconEx(const char *lpszFile, int niconIndex, void **phiconLarge, void **phiconSmall, int nIcons)
{
    void *bitmap = load_bitmap(lpszFile), *icon = NULL;
    int count = bitmap ? 1 : 0;
    if (niconIndex != -1 && bitmap) {
        count = niconIndex == 0 && GdipCreateHICONFromBitmap(bitmap, &icon) == 0 ? 1 : 0;
        if (count)
            *phiconLarge = icon;
    }
    if (bitmap)
        GdipDisposeImage(bitmap);
    return count;
}
