/* Stand-in for the Windows shell's SHGetFileInfo (shell32.dll), which Mono loads as libshell32.so
   from the program's folder. It hands back a blank icon of the asked size: under Mono an HICON is
   a GDI+ bitmap, so one is made through libgdiplus. */
#include <stddef.h>

typedef struct {
    void *hIcon;
    int iIcon;
    unsigned int dwAttributes;
    char szDisplayName[260];
    char szTypeName[80];
} SHFILEINFO;

#define SHGFI_SMALLICON 0x1
#define SHGFI_ICON 0x100
#define PixelFormat32bppARGB 0x26200A

extern int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, unsigned char *scan0, void **bitmap);

void *SHGetFileInfo(const char *path, unsigned int attributes, SHFILEINFO *info, unsigned int size, unsigned int flags)
{
    int side = (flags & SHGFI_SMALLICON) ? 16 : 32;
    void *bitmap = NULL;
    if (info == NULL || !(flags & SHGFI_ICON))
        return NULL;
    if (GdipCreateBitmapFromScan0(side, side, 0, PixelFormat32bppARGB, NULL, &bitmap) != 0)
        return NULL;
    info->hIcon = bitmap;
    info->iIcon = 0;
    return (void *)1;
}
