/*
 * Stand-in for ET60WF60dll.dll, the library through which VSP finds its device servers on the
 * network. It sends nothing on the network: the devices are read from the list file that the
 * setting ET60WF60_DEVICES names (default devices.txt in the current folder), one a line as
 * "IP MAC port type", the type byte in hex, whose upper nibble is the model.
 * Built as libET60WF60dll.so, which Mono loads for the program's Declares.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

/* VSP's DeviceInfo: the strings come in as the caller's preset buffers, "000.000.000.000" and
 * "00:00:00:00:00:00", and the found values are copied into them. */
typedef struct {
    char *ip;
    char *name_MacAdrs;
    unsigned short portNumber;
    unsigned char UseDhcp;
    unsigned char typeInfo;
} DeviceInfo;

#define PRESET_ENTRIES 16 /* the callers preset 16 entries for each search */

static FILE *open_list(void)
{
    const char *path = getenv("ET60WF60_DEVICES");
    return fopen(path ? path : "devices.txt", "r");
}

static int read_device(FILE *list, char *ip, char *mac, unsigned *port, unsigned *type)
{
    return fscanf(list, "%63s %63s %u %x", ip, mac, port, type) == 4;
}

static int search(unsigned model, DeviceInfo *found, int *count)
{
    char ip[64], mac[64];
    unsigned port, type;
    FILE *list = open_list();

    *count = 0;
    if (!list)
        return 0;
    while (*count < PRESET_ENTRIES && read_device(list, ip, mac, &port, &type)) {
        if ((type & 0xF0) != model)
            continue;
        DeviceInfo *device = &found[(*count)++];
        strncpy(device->ip, ip, strlen("000.000.000.000"));
        strncpy(device->name_MacAdrs, mac, strlen("00:00:00:00:00:00"));
        device->portNumber = (unsigned short)port;
        device->typeInfo = (unsigned char)type;
    }
    fclose(list);
    return 0;
}

int getET60(DeviceInfo *found, int *count) { return search(0x10, found, count); }
int getET62(DeviceInfo *found, int *count) { return search(0x20, found, count); }
int getWF60(DeviceInfo *found, int *count) { return search(0x30, found, count); }
int getWF62(DeviceInfo *found, int *count) { return search(0x40, found, count); }
int getWWA(DeviceInfo *found, int *count) { return search(0x70, found, count); }

/* Copies the MAC of a listed IP into the device and returns 1; 0 for an IP not in the list. */
int Ping_and_GetMacAdrs(DeviceInfo *device)
{
    char ip[64], mac[64];
    unsigned port, type;
    int found = 0;
    FILE *list = open_list();

    if (!list)
        return 0;
    while (!found && read_device(list, ip, mac, &port, &type)) {
        if (strcmp(ip, device->ip) == 0) {
            strncpy(device->name_MacAdrs, mac, strlen("00:00:00:00:00:00"));
            found = 1;
        }
    }
    fclose(list);
    return found;
}
