/*
 * Stand-in for iphlpapi.dll's SendARP, a Windows DLL that is not here. Mono loads this library,
 * built as libiphlpapi.so beside the program, for GetMacAddressClass's Declare of SendARP.
 *
 * It sends no packet: it answers from this machine's tables. If DestIP is an address of one of
 * this machine's interfaces, it answers that interface's hardware address; otherwise it answers a
 * complete entry of the kernel's neighbour table (/proc/net/arp). DestIP holds the address bytes
 * in network order in memory, as IPv4AddressBytesToInteger builds it.
 */
#include <arpa/inet.h>
#include <ifaddrs.h>
#include <netinet/in.h>
#include <netpacket/packet.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

#define NO_ERROR 0
#define ERROR_BAD_NET_NAME 67
#define ATF_COM 0x2 /* a complete neighbour entry */

/* The hardware address of the interface named name, copied into mac; returns its length. */
static int interface_address(struct ifaddrs *all, const char *name, unsigned char *mac, int room)
{
    struct ifaddrs *a;
    for (a = all; a; a = a->ifa_next) {
        if (a->ifa_addr && a->ifa_addr->sa_family == AF_PACKET && strcmp(a->ifa_name, name) == 0) {
            struct sockaddr_ll *link = (struct sockaddr_ll *)a->ifa_addr;
            int len = link->sll_halen < room ? link->sll_halen : room;
            memcpy(mac, link->sll_addr, len);
            return len;
        }
    }
    return 0;
}

/* The hardware address of dest in a complete neighbour entry, copied into mac; returns its length. */
static int neighbour_address(uint32_t dest, unsigned char *mac, int room)
{
    char line[256], ip[64], hw[64];
    unsigned int type, flags;
    unsigned int b[6];
    int found = 0, i;
    FILE *table = fopen("/proc/net/arp", "r");
    if (!table)
        return 0;
    if (fgets(line, sizeof line, table)) { /* the heading */
        while (!found && fgets(line, sizeof line, table)) {
            if (sscanf(line, "%63s %x %x %63s", ip, &type, &flags, hw) == 4 && (flags & ATF_COM) &&
                inet_addr(ip) == dest &&
                sscanf(hw, "%x:%x:%x:%x:%x:%x", &b[0], &b[1], &b[2], &b[3], &b[4], &b[5]) == 6) {
                found = room < 6 ? room : 6;
                for (i = 0; i < found; i++)
                    mac[i] = (unsigned char)b[i];
            }
        }
    }
    fclose(table);
    return found;
}

int SendARP(uint32_t DestIP, uint32_t SrcIP, unsigned char *pMacAddr, int *PhyAddrLen)
{
    struct ifaddrs *all, *a;
    int found = 0;
    (void)SrcIP;
    if (getifaddrs(&all) == 0) {
        for (a = all; a && !found; a = a->ifa_next) {
            if (a->ifa_addr && a->ifa_addr->sa_family == AF_INET &&
                ((struct sockaddr_in *)a->ifa_addr)->sin_addr.s_addr == DestIP)
                found = interface_address(all, a->ifa_name, pMacAddr, *PhyAddrLen);
        }
        freeifaddrs(all);
    }
    if (!found)
        found = neighbour_address(DestIP, pMacAddr, *PhyAddrLen);
    *PhyAddrLen = found;
    return found ? NO_ERROR : ERROR_BAD_NET_NAME;
}
