/* Stand-in for the Windows DLLs that Funnies declares: built into libuser32.so ("user32") and
   libwininet.so ("wininet.dll"), which Mono loads from the program's folder. */
#include <stdio.h>
#include <ifaddrs.h>
#include <net/if.h>

/* The desktop's wallpaper: 20 (SPI_SETDESKWALLPAPER) keeps the path and prints it, 115
   (SPI_GETDESKWALLPAPER) copies it into path, a buffer of param characters. */
static char wallpaper[1024];

int SystemParametersInfoA(int action, int param, char *path, int winini)
{
    if (action == 115) {
        snprintf(path, param, "%s", wallpaper);
        return 1;
    }
    if (action == 20)
        snprintf(wallpaper, sizeof wallpaper, "%s", path ? path : "");
    printf("SystemParametersInfoA %d %s\n", action, path ? path : "");
    fflush(stdout);
    return 1;
}

/* The desktop colour of Windows' default scheme, 58 110 165, as a COLORREF (0x00BBGGRR). */
int GetSysColor(int index)
{
    return 58 | 110 << 8 | 165 << 16;
}

/* Connected when a network interface other than loopback is up: its name is the connection's. */
int InternetGetConnectedStateEx(int *flags, char *name, short length, int reserved)
{
    struct ifaddrs *list, *item;
    int found = 0;

    if (getifaddrs(&list) != 0)
        return 0;
    for (item = list; item != NULL && !found; item = item->ifa_next)
        if ((item->ifa_flags & IFF_UP) && !(item->ifa_flags & IFF_LOOPBACK)) {
            snprintf(name, length, "%s", item->ifa_name);
            found = 1;
        }
    freeifaddrs(list);
    return found;
}
