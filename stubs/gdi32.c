/* Stand-in for the few functions of Windows' gdi32.dll (GDI) that AeroForm.DrawTextGlow calls.
 * Mono maps gdi32.dll to libgdiplus, which lacks them: the program's config maps it here. Device
 * contexts and DIB sections are real allocations that DeleteDC and DeleteObject free; nothing is
 * drawn, and BitBlt reports success. */
#include <stdint.h>
#include <stdlib.h>

typedef struct {
    int32_t biSize, biWidth, biHeight;
    int16_t biPlanes, biBitCount;
    int32_t biCompression, biSizeImage, biXPelsPerMeter, biYPelsPerMeter, biClrUsed, biClrImportant;
} BITMAPINFOHEADER;

typedef struct { void *bitmap, *font; } DC;

typedef struct Bitmap { struct Bitmap *next; void *bits; } Bitmap;

static Bitmap *bitmaps;

static Bitmap **find_bitmap(void *handle)
{
    Bitmap **link = &bitmaps;
    while (*link != NULL && *link != handle)
        link = &(*link)->next;
    return link;
}

void *CreateCompatibleDC(void *hdc)
{
    return calloc(1, sizeof(DC));
}

void *CreateDIBSection(void *hdc, const BITMAPINFOHEADER *info, uint32_t usage, int32_t bits,
                       void *section, uint32_t offset)
{
    Bitmap *bitmap = calloc(1, sizeof(Bitmap));
    size_t rows = (size_t)abs(info->biHeight);
    bitmap->bits = calloc(rows * (size_t)abs(info->biWidth), (size_t)(info->biBitCount / 8));
    bitmap->next = bitmaps;
    bitmaps = bitmap;
    return bitmap;
}

/* Selects a bitmap of this file's or, for any other handle, a font; returns the one it replaces. */
void *SelectObject(void *hdc, void *object)
{
    DC *dc = hdc;
    void **slot = *find_bitmap(object) != NULL ? &dc->bitmap : &dc->font;
    void *previous = *slot;
    *slot = object;
    return previous;
}

int32_t BitBlt(void *hdc, int32_t x, int32_t y, int32_t width, int32_t height, void *source,
               int32_t sourceX, int32_t sourceY, int32_t rop)
{
    return 1;
}

int32_t DeleteDC(void *hdc)
{
    free(hdc);
    return 1;
}

/* Frees a bitmap of this file's; any other handle (a font from the runtime) is not ours. */
int32_t DeleteObject(void *object)
{
    Bitmap **link = find_bitmap(object);
    Bitmap *bitmap = *link;
    if (bitmap == NULL)
        return 0;
    *link = bitmap->next;
    free(bitmap->bits);
    free(bitmap);
    return 1;
}
