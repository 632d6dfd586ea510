/*
 * Stand-in for the Windows library user32, built as libuser32.so so that Mono finds it for
 * DllImport("user32"). It serves SystemParametersInfo with SPI_SETDESKWALLPAPER (20) alone:
 * the given file becomes the wallpaper of this stand-in desktop, which records its path on
 * standard error and in the file $HOME/.desktop-wallpaper. It returns nonzero when that file
 * exists, and 0 when it does not or for any other action.
 */
#include <stdio.h>
#include <stdlib.h>
#include <unistd.h>

#define SPI_SETDESKWALLPAPER 20

int SystemParametersInfo(int action, int param, const char *path, int flags)
{
    char record[4096];
    const char *home = getenv("HOME");
    FILE *file;

    if (action != SPI_SETDESKWALLPAPER || path == NULL) return 0;
    if (access(path, F_OK) != 0) {
        fprintf(stderr, "user32 stand-in: no wallpaper file %s\n", path);
        return 0;
    }
    fprintf(stderr, "user32 stand-in: wallpaper %s\n", path);
    snprintf(record, sizeof record, "%s/.desktop-wallpaper", home ? home : ".");
    file = fopen(record, "w");
    if (file != NULL) {
        fprintf(file, "%s\n", path);
        fclose(file);
    }
    return 1;
}
