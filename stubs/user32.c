/* Stand-in for the Windows desktop's user32.dll, for running the program off Windows: built into
 * libuser32.so, which Mono finds through LD_LIBRARY_PATH for the program's Declare ... Lib "user32".
 * SystemParametersInfo with SPI_SETDESKWALLPAPER (20) writes the image path to ~/.wallpaper, says
 * "desktop wallpaper: <path>" on standard output and returns 1; any other action returns 0. */
#include <stdio.h>
#include <stdlib.h>

int SystemParametersInfo(int action, int param, const char *value, int winini)
{
    char file[4096];
    FILE *f;
    if (action != 20)
        return 0;
    snprintf(file, sizeof file, "%s/.wallpaper", getenv("HOME"));
    f = fopen(file, "w");
    if (!f)
        return 0;
    fputs(value, f);
    fclose(f);
    printf("desktop wallpaper: %s\n", value);
    fflush(stdout);
    return 1;
}
