/* Stand-in for the Windows GDI32 functions that globals.CopyIt calls (CreateDCA,
 * CreateCompatibleDC, CreateCompatibleBitmap, SelectObject, BitBlt, DeleteDC, DeleteObject),
 * built as libGDI32.so, the name under which Mono looks up Declare ... Lib "GDI32". The display
 * DC reads the X screen; a bitmap is a libgdiplus bitmap, which is what Image.FromHbitmap takes
 * under Mono. BitBlt copies (SRCCOPY) the part of the source rectangle that lies on the screen. */
#include <stdlib.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

#define PixelFormat32bppRGB 0x00022009

int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, unsigned char *scan0, void **bitmap);
int GdipBitmapSetPixel(void *bitmap, int x, int y, unsigned int argb);
int GdipDisposeImage(void *image);

typedef struct {
    Display *display; /* the screen for a display DC, NULL for a memory DC */
    void *selected;   /* the bitmap selected into a memory DC */
} DC;

void *CreateDCA(const char *driver, const char *device, const char *output, const void *init)
{
    Display *display = XOpenDisplay(NULL);
    DC *dc;
    if (!display)
        return NULL;
    dc = calloc(1, sizeof(DC));
    dc->display = display;
    return dc;
}

void *CreateCompatibleDC(DC *hdc)
{
    return calloc(1, sizeof(DC));
}

void *CreateCompatibleBitmap(DC *hdc, int width, int height)
{
    void *bitmap = NULL;
    if (GdipCreateBitmapFromScan0(width, height, 0, PixelFormat32bppRGB, NULL, &bitmap) != 0)
        return NULL;
    return bitmap;
}

void *SelectObject(DC *hdc, void *object)
{
    void *previous = hdc->selected;
    hdc->selected = object;
    return previous;
}

static unsigned int channel(unsigned long pixel, unsigned long mask)
{
    int shift = 0;
    if (!mask)
        return 0;
    while (!((mask >> shift) & 1))
        shift++;
    return (unsigned int)(((pixel & mask) >> shift) * 255 / (mask >> shift));
}

int BitBlt(DC *dest, int x, int y, int width, int height, DC *src, int srcX, int srcY, int op)
{
    Display *display = src->display;
    int screen, left, top, right, bottom, i, j;
    XImage *image;
    if (!display || !dest->selected)
        return 0;
    screen = DefaultScreen(display);
    left = srcX < 0 ? 0 : srcX;
    top = srcY < 0 ? 0 : srcY;
    right = srcX + width < DisplayWidth(display, screen) ? srcX + width : DisplayWidth(display, screen);
    bottom = srcY + height < DisplayHeight(display, screen) ? srcY + height : DisplayHeight(display, screen);
    if (right <= left || bottom <= top)
        return 1;
    image = XGetImage(display, RootWindow(display, screen), left, top, right - left, bottom - top, AllPlanes, ZPixmap);
    if (!image)
        return 0;
    for (j = 0; j < bottom - top; j++)
        for (i = 0; i < right - left; i++) {
            unsigned long pixel = XGetPixel(image, i, j);
            GdipBitmapSetPixel(dest->selected, x + left - srcX + i, y + top - srcY + j,
                               0xFF000000u | channel(pixel, image->red_mask) << 16
                               | channel(pixel, image->green_mask) << 8 | channel(pixel, image->blue_mask));
        }
    XDestroyImage(image);
    return 1;
}

int DeleteDC(DC *hdc)
{
    if (hdc->display)
        XCloseDisplay(hdc->display);
    free(hdc);
    return 1;
}

int DeleteObject(void *object)
{
    return GdipDisposeImage(object) == 0;
}
