/* Stand-in for Windows' shell32.dll, built as libshell32.so beside WinMaster.exe, where Mono looks
   for it. Only ExtractIconEx, which Class_Function calls. On Mono an HICON is a libgdiplus bitmap,
   so an icon or picture file that libgdiplus reads holds one icon, index 0; "\" in a path is
   read as "/". */
#include <iconv.h>
#include <string.h>

#define GDIPLUS_NOT_INITIALIZED 18
#define PIXEL_FORMAT_32BPP_ARGB 0x26200A

struct startup_input { unsigned int version; void *callback; int suppress_thread, suppress_codecs; };

extern int GdiplusStartup(unsigned long *token, const struct startup_input *input, void *output);
extern int GdipCreateBitmapFromFile(const unsigned short *filename, void **bitmap);
extern int GdipGetImageWidth(void *image, unsigned int *width);
extern int GdipGetImageHeight(void *image, unsigned int *height);
extern int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, void *scan0, void **bitmap);
extern int GdipGetImageGraphicsContext(void *image, void **graphics);
extern int GdipDrawImageRectI(void *graphics, void *image, int x, int y, int width, int height);
extern int GdipDeleteGraphics(void *graphics);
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
    if (converted == (size_t)-1)
        return NULL;
    int status = GdipCreateBitmapFromFile(wide, &bitmap);
    if (status == GDIPLUS_NOT_INITIALIZED) {
        /* Nothing in this process has used System.Drawing yet; Windows needs no such start. */
        struct startup_input input = {1, NULL, 0, 0};
        unsigned long token;
        GdiplusStartup(&token, &input, NULL);
        status = GdipCreateBitmapFromFile(wide, &bitmap);
    }
    return status == 0 ? bitmap : NULL;
}

int ExtractIconEx(const char *lpszFile, int niconIndex, void **phiconLarge, void **phiconSmall, int nIcons)
{
    void *bitmap = load_bitmap(lpszFile), *colour = NULL, *graphics = NULL, *icon = NULL;
    unsigned int width = 0, height = 0;
    int count = bitmap ? 1 : 0;
    if (niconIndex != -1 && bitmap) {
        /* An icon is full colour, whatever the picture's own format (a palette PNG, say). */
        GdipGetImageWidth(bitmap, &width);
        GdipGetImageHeight(bitmap, &height);
        count = niconIndex == 0
            && GdipCreateBitmapFromScan0(width, height, 0, PIXEL_FORMAT_32BPP_ARGB, NULL, &colour) == 0
            && GdipGetImageGraphicsContext(colour, &graphics) == 0
            && GdipDrawImageRectI(graphics, bitmap, 0, 0, width, height) == 0
            && GdipCreateHICONFromBitmap(colour, &icon) == 0;
        if (graphics)
            GdipDeleteGraphics(graphics);
        if (count)
            *phiconLarge = icon;
        if (colour)
            GdipDisposeImage(colour);
    }
    if (bitmap)
        GdipDisposeImage(bitmap);
    return count;
}
