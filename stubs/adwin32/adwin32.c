/* Stand-in for the ADwin driver's native library adwin32.dll, which is not to be had.
 * Exports only the entry points that the program reaches: the device list, connection type and
 * device id that 001's Valdavio.AdwinClass (shared members, used by DeviceNoBox) and 003's
 * devicenumber.vb ask for. The memory, boot and process entry points that AdwinClass's instance
 * members declare are left out: nothing creates an AdwinClass (the program uses ADwin.Driver).
 * They come from the simulated system file (env ADWIN_SYSTEM_FILE, else ADwinSystem.txt beside
 * this library); its device lines read
 *   device <number> USB|TcpIp|Link [id]   id: USB serial, TcpIp "<a.b.c.d> <mac aa-bb-cc-dd-ee-ff>", Link port. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

enum { CONN_LINK = 0, CONN_USB = 1, CONN_TCPIP = 2 };

typedef struct { int number, connection, id[3]; } device_t;

static int read_devices(device_t *devs, int max)
{
    char path[4096], line[512];
    const char *env = getenv("ADWIN_SYSTEM_FILE");
    Dl_info info;
    if (env && *env) snprintf(path, sizeof path, "%s", env);
    else if (dladdr((void *)read_devices, &info) && info.dli_fname) {
        snprintf(path, sizeof path, "%s", info.dli_fname);
        char *slash = strrchr(path, '/');
        snprintf(slash ? slash + 1 : path, sizeof path - (slash ? slash + 1 - path : 0), "ADwinSystem.txt");
    } else return 0;
    FILE *f = fopen(path, "r");
    if (!f) return 0;
    int n = 0;
    while (n < max && fgets(line, sizeof line, f)) {
        char *hash = strchr(line, '#');
        if (hash) *hash = 0;
        char *key = strtok(line, " \t\r\n"), *no = strtok(NULL, " \t\r\n"), *conn = strtok(NULL, " \t\r\n");
        if (!key || strcasecmp(key, "device") || !no || !conn) continue;
        device_t *d = &devs[n++];
        memset(d, 0, sizeof *d);
        d->number = atoi(no);
        d->connection = !strcasecmp(conn, "USB") ? CONN_USB : !strcasecmp(conn, "TcpIp") ? CONN_TCPIP : CONN_LINK;
        char *id = strtok(NULL, " \t\r\n"), *mac = strtok(NULL, " \t\r\n");
        unsigned a[6] = {0};
        if (!id) continue;
        if (d->connection != CONN_TCPIP) d->id[0] = atoi(id);
        else {
            if (sscanf(id, "%u.%u.%u.%u", &a[0], &a[1], &a[2], &a[3]) == 4)   /* IP bytes in memory order */
                d->id[2] = (int)(a[0] | a[1] << 8 | a[2] << 16 | a[3] << 24);
            if (mac && sscanf(mac, "%x-%x-%x-%x-%x-%x", &a[0], &a[1], &a[2], &a[3], &a[4], &a[5]) == 6) {
                d->id[0] = (int)(a[0] << 8 | a[1]);                          /* MAC bytes 5..4 */
                d->id[1] = (int)(a[2] << 24 | a[3] << 16 | a[4] << 8 | a[5]); /* MAC bytes 3..0 */
            }
        }
    }
    fclose(f);
    return n;
}

static device_t *find_device(short deviceNo, device_t *devs)
{
    int n = read_devices(devs, 64);
    for (int i = 0; i < n; i++)
        if (devs[i].number == (unsigned short)deviceNo) return &devs[i];
    return NULL;
}

/* First call with *count too small: *count = number of devices, returns 1. Otherwise fills devices, returns 0. */
short Get_Known_Deviceno(short *devices, int *count)
{
    device_t devs[64];
    int n = read_devices(devs, 64);
    if (*count < n) { *count = n; return 1; }
    for (int i = 0; i < n; i++) devices[i] = (short)devs[i].number;
    *count = n;
    return 0;
}

int ADGetConnectionTyp(short deviceNo)
{
    device_t devs[64], *d = find_device(deviceNo, devs);
    return d ? d->connection : -1;
}

/* USB: valA[0] = serial; TcpIp: valA[0..1] = MAC, valA[2] = IP; Link: valA[0] = port. 0 = success. */
int get_dev_id(short deviceNo, int *valA)
{
    device_t devs[64], *d = find_device(deviceNo, devs);
    if (!d) return 1;
    memcpy(valA, d->id, (d->connection == CONN_TCPIP ? 3 : 1) * sizeof(int));
    return 0;
}
