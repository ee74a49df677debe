/* Stand-in for the part of Windows' wininet that Password.NET declares.
 * InternetGetConnectedStateEx: read for real from this machine's network interfaces. The
 * machine counts as online when an interface other than loopback is up and running; its name
 * is returned as the connection's name. */
#include <ifaddrs.h>
#include <net/if.h>
#include <string.h>

#define INTERNET_CONNECTION_LAN 0x02

int InternetGetConnectedStateEx(int *lpdwFlags, char *lpszConnectionName, int dwNameLen, int dwReserved)
{
    struct ifaddrs *seznam, *i;
    int online = 0;

    *lpdwFlags = 0;
    if (getifaddrs(&seznam) != 0) return 0;
    for (i = seznam; i && !online; i = i->ifa_next) {
        if ((i->ifa_flags & IFF_UP) && (i->ifa_flags & IFF_RUNNING) && !(i->ifa_flags & IFF_LOOPBACK)) {
            online = 1;
            *lpdwFlags = INTERNET_CONNECTION_LAN;
            if (lpszConnectionName && dwNameLen > 0) {
                strncpy(lpszConnectionName, i->ifa_name, dwNameLen - 1);
                lpszConnectionName[dwNameLen - 1] = '\0';
            }
        }
    }
    freeifaddrs(seznam);
    return online;
}
