/*
 * Stand-in for wininet.dll (Windows) export InternetGetConnectedState, which part 007 uses to ask
 * whether the machine has a network connection. It reports a connection (LAN) when a network
 * interface other than loopback is up and running.
 */
#include <ifaddrs.h>
#include <net/if.h>

#define INTERNET_CONNECTION_LAN 0x02

int InternetGetConnectedState(int *p_Description, int p_ReservedValue)
{
    struct ifaddrs *list, *ifa;
    int verbunden = 0;
    if (getifaddrs(&list) != 0)
        return 0;
    for (ifa = list; ifa != 0; ifa = ifa->ifa_next)
        if ((ifa->ifa_flags & IFF_UP) && (ifa->ifa_flags & IFF_RUNNING) && !(ifa->ifa_flags & IFF_LOOPBACK))
            verbunden = 1;
    freeifaddrs(list);
    if (p_Description != 0)
        *p_Description = verbunden ? INTERNET_CONNECTION_LAN : 0;
    return verbunden;
}
