/* Stand-in for Windows' user32.dll, the display driver's interface (a device, not rebuilt here).
 * It has the two entry points that Show_Update_Display calls, on the DEVMODEA layout declared
 * there. The display's modes come from the text file named by USER32_MODES, one a line:
 * "width height bits hertz", each in colour and not interlaced (display flags 0). The current
 * mode is the first line until ChangeDisplaySettingsA sets another. Built as libuser32.so, with
 * libUser32.so linked to it. */
#include <stdio.h>
#include <stdlib.h>

typedef struct {
    char dmDeviceName[32];
    short dmSpecVersion, dmDriverVersion;
    unsigned short dmSize;
    short dmDriverExtra;
    unsigned int dmFields;
    short dmPrinterFields[13]; /* dmOrientation to dmCollate */
    char dmFormName[32];
    short dmLogPixels;
    int dmBitsPerPel;
    unsigned int dmPelsWidth, dmPelsHeight;
    int dmDisplayFlags, dmDisplayFrequency;
} DEVMODEA;

static int changed, current[4];

/* Reads line i (from 0) of the modes file into mode; 0 when there is no such line. */
static int read_mode(int i, int mode[4])
{
    const char *path = getenv("USER32_MODES");
    FILE *f = path ? fopen(path, "r") : NULL;
    int found = 0;
    if (!f)
        return 0;
    while (!found && fscanf(f, "%d %d %d %d", &mode[0], &mode[1], &mode[2], &mode[3]) == 4)
        found = i-- == 0;
    fclose(f);
    return found;
}

int EnumDisplaySettingsA(const char *name, int i, DEVMODEA *dm)
{
    int mode[4];
    (void)name;
    if (i == -1 && changed) {
        for (i = 0; i < 4; i++)
            mode[i] = current[i];
    } else if (!read_mode(i == -1 ? 0 : i, mode)) {
        return 0;
    }
    dm->dmPelsWidth = mode[0];
    dm->dmPelsHeight = mode[1];
    dm->dmBitsPerPel = mode[2];
    dm->dmDisplayFrequency = mode[3];
    return 1;
}

int ChangeDisplaySettingsA(DEVMODEA *dm, unsigned int flags)
{
    int mode[4], i = 0;
    while (read_mode(i++, mode))
        if (mode[0] == (int)dm->dmPelsWidth && mode[1] == (int)dm->dmPelsHeight
            && mode[2] == dm->dmBitsPerPel && mode[3] == dm->dmDisplayFrequency
            && !((dm->dmFields & 0x200000) && dm->dmDisplayFlags)) { /* DM_DISPLAYFLAGS */
            if (flags & 2) /* CDS_TEST */
                return 0;
            for (i = 0; i < 4; i++)
                current[i] = mode[i];
            changed = 1;
            printf("user32 stand-in: display mode now %dx%d, %d bits, %d Hz\n", mode[0], mode[1], mode[2], mode[3]);
            fflush(stdout);
            return 0;
        }
    return -2; /* DISP_CHANGE_BADMODE */
}
