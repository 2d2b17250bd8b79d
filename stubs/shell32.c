/* Stands in for SHGetFileInfo of the Windows shell library shell32.dll (file and folder icons in the
   variable picker and in BriroLix's lists). Mono loads it as libshell32.so for "shell32.dll".
   Mono's icon handle is a libgdiplus image, so the icon handed back is a blank (transparent) bitmap:
   16x16 with SHGFI_SMALLICON, else 32x32. Built by Stubs.csproj with gcc where the OS is not Windows. */

#define SHGFI_ICON      0x100
#define SHGFI_SMALLICON 0x1
#define PixelFormat32bppARGB 0x26200A

int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, unsigned char *scan0, void **bitmap);

typedef struct {
    void *hIcon;
    int iIcon;
    int dwAttributes;
    /* szDisplayName[260], szTypeName[80] follow; not filled */
} SHFILEINFO;

void *SHGetFileInfo(const char *path, int attributes, SHFILEINFO *psfi, int cbFileInfo, int flags)
{
    if (psfi == 0) return 0;
    if (flags & SHGFI_ICON) {
        int size = (flags & SHGFI_SMALLICON) ? 16 : 32;
        void *bitmap = 0;
        if (GdipCreateBitmapFromScan0(size, size, 0, PixelFormat32bppARGB, 0, &bitmap) != 0) return 0;
        psfi->hIcon = bitmap;
    }
    return (void *)1;
}
