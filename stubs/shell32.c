/* Stand-in for Windows' shell32.dll under Mono (built as libshell32.so by stubs/env): every file
   gets a blank 32x32 icon, made with libgdiplus, which Mono's Icon.FromHandle accepts. */
typedef struct { unsigned version; void *cb; int nothread, noext; } StartupInput;
int GdiplusStartup(unsigned long *token, const StartupInput *in, void *out);
int GdipCreateBitmapFromScan0(int w, int h, int stride, int format, void *scan0, void **bmp);
int GdipCreateHICONFromBitmap(void *bmp, void **icon);
int GdipDisposeImage(void *bmp);

void *ExtractIconA(void *inst, const char *file, int index)
{
    void *bmp = 0, *icon = 0;
    if (GdipCreateBitmapFromScan0(32, 32, 0, 0x26200A, 0, &bmp) != 0) { /* 32bpp ARGB */
        unsigned long token; StartupInput in = { 1, 0, 0, 0 };
        GdiplusStartup(&token, &in, 0); /* not started yet in this process */
        GdipCreateBitmapFromScan0(32, 32, 0, 0x26200A, 0, &bmp);
    }
    GdipCreateHICONFromBitmap(bmp, &icon);
    GdipDisposeImage(bmp);
    return icon;
}

/* The SHFILEINFO that the caller passes starts with hIcon. */
void *SHGetFileInfo(const void *path, int attrs, void **info, int size, int flags)
{
    *info = ExtractIconA(0, 0, 0);
    return (void *)1;
}
void *SHGetFileInfoA(const void *p, int a, void **i, int s, int f) { return SHGetFileInfo(p, a, i, s, f); }
void *SHGetFileInfoW(const void *p, int a, void **i, int s, int f) { return SHGetFileInfo(p, a, i, s, f); }
