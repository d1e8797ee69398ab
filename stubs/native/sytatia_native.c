/*
 * Stands in for the Windows entry points gdi32 AddFontMemResourceEx/RemoveFontMemResource and
 * kernel32 AllocConsole/FreeConsole, which SytaTia P/Invokes (src/ApplicationFontCollection.vb,
 * src/ProjektMaske.vb) and which Mono lacks off Windows. src/App.config maps gdi32.dll and
 * kernel32 to this library where the OS is not Windows; src/SytaTia.vbproj builds it with gcc
 * into the output folder.
 */

/* No GDI here to register fonts with: no font is added and the handle is zero, which
   ApplicationFontCollection takes as "nothing to remove". */
void *AddFontMemResourceEx(void *pbFont, unsigned int cbFont, void *pdv, unsigned int *pcFonts)
{
    (void)pbFont;
    (void)cbFont;
    (void)pdv;
    if (pcFonts)
        *pcFonts = 0;
    return 0;
}

/* Win32 BOOL: nonzero is success. */
int RemoveFontMemResource(void *fh)
{
    (void)fh;
    return 1;
}

/* The process keeps the terminal it was started from, if any; both report success. */
int AllocConsole(void)
{
    return 1;
}

int FreeConsole(void)
{
    return 1;
}
