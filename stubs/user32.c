/* Stand-in for the Windows desktop's user32.dll, which these machines lack: only the
 * SystemParametersInfoA call that the programs make. Setting the wallpaper records the
 * path it was handed in $HOME/.wallpaper and prints it on standard output. */
#include <stdio.h>
#include <stdlib.h>

#define SPI_SETDESKWALLPAPER 20

int SystemParametersInfoA(int uAction, int uParam, char *lpvParam, int fuWinIni)
{
    char file[4096];
    FILE *out;

    if (uAction != SPI_SETDESKWALLPAPER)
        return 0;
    snprintf(file, sizeof file, "%s/.wallpaper", getenv("HOME"));
    out = fopen(file, "w");
    if (out == NULL)
        return 0;
    fprintf(out, "%s\n", lpvParam);
    fclose(out);
    printf("%s\n", lpvParam);
    fflush(stdout);
    return 1;
}
