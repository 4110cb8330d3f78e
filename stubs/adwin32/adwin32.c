/* Stand-in for the ADwin driver's native library adwin32.dll, which is not to be had.
 * Exports only the entry points the program declares (001 Valdavio/Adwin.vb, 003 devicenumber.vb).
 * Device list, connection type and device id come from the simulated system file (env
 * ADWIN_SYSTEM_FILE, else ADwinSystem.txt beside this library); its device lines read
 *   device <number> USB|TcpIp|Link [id]   id: USB serial, TcpIp "<a.b.c.d> <mac aa-bb-cc-dd-ee-ff>", Link port.
 * Memory, boot and process calls are not simulated here (the program uses ADwin.Driver for them):
 * they fail with an error code that ADGetErrorCode/ADGetErrorText report. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

enum { ERR_NONE, ERR_UNKNOWN_DEVICE, ERR_NOT_SIMULATED };
enum { CONN_LINK = 0, CONN_USB = 1, CONN_TCPIP = 2 };

typedef struct { int number, connection, id[3]; } device_t;

static int last_error, error_device;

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
        if (devs[i].number == (unsigned short)deviceNo) { last_error = ERR_NONE; return &devs[i]; }
    last_error = ERR_UNKNOWN_DEVICE;
    error_device = (unsigned short)deviceNo;
    return NULL;
}

/* Unknown device or not simulated: sets the error code and returns 0. */
static int not_simulated(short deviceNo)
{
    device_t devs[64];
    if (find_device(deviceNo, devs)) { last_error = ERR_NOT_SIMULATED; error_device = (unsigned short)deviceNo; }
    return 0;
}

/* First call with *count too small: *count = number of devices, returns 1. Otherwise fills devices, returns 0. */
short Get_Known_Deviceno(short *devices, int *count)
{
    device_t devs[64];
    int n = read_devices(devs, 64);
    last_error = ERR_NONE;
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

int ADGetErrorCode(void) { return last_error; }

int ADGetErrorText(int errorCode, char *text, int laenge)
{
    char msg[256];
    switch (errorCode) {
    case ERR_NONE: snprintf(msg, sizeof msg, "No error."); break;
    case ERR_UNKNOWN_DEVICE: snprintf(msg, sizeof msg, "Device %d: not in the system file (connection lost).", error_device); break;
    case ERR_NOT_SIMULATED: snprintf(msg, sizeof msg, "Device %d: memory and process calls are not simulated in the adwin32 stand-in.", error_device); break;
    default: snprintf(msg, sizeof msg, "Unknown error %d.", errorCode);
    }
    if (laenge <= 0) return 0;
    snprintf(text, (size_t)laenge, "%s", msg);
    return (int)strlen(text) + 1; /* length with the terminating character */
}

int AD_Memory_all_byte(short memorytype, short deviceNo) { return not_simulated(deviceNo); }
int ADboot(const char *filename, short deviceNo, int memsize, short msgbox) { return not_simulated(deviceNo); }
short ADBload(const char *filename, short deviceNo, short msgbox) { return (short)not_simulated(deviceNo); }
short ADB_Start(short processNo, short deviceNo) { return (short)not_simulated(deviceNo); }
short ADB_Stop(short processNo, short deviceNo) { return (short)not_simulated(deviceNo); }
short Set_ADBPar(short index, int value, short deviceNo) { return (short)not_simulated(deviceNo); }
short Set_ADBFPar(short index, float value, short deviceNo) { return (short)not_simulated(deviceNo); }
int Get_ADBPar(short index, short deviceNo) { return not_simulated(deviceNo); }
float Get_ADBFPar(short index, short deviceNo) { return (float)not_simulated(deviceNo); }
short Set_Data(void *data, short dataType, short dataNo, int startIndex, int count, short deviceNo) { return (short)not_simulated(deviceNo); }
short Get_Data(void *data, short dataType, short dataNo, int startIndex, int count, short deviceNo) { return (short)not_simulated(deviceNo); }
int Get_Data_Length(short dataNo, short deviceNo) { return not_simulated(deviceNo); }
short Set_Fifo(void *data, short dataType, short fifoNo, int count, short deviceNo) { return (short)not_simulated(deviceNo); }
short Get_Fifo(void *data, short dataType, short fifoNo, int count, short deviceNo) { return (short)not_simulated(deviceNo); }
int Get_Fifo_Count(short fifoNo, short deviceNo) { return not_simulated(deviceNo); }
int Get_Fifo_Empty(short fifoNo, short deviceNo) { return not_simulated(deviceNo); }
short Clear_Fifo(short fifoNo, short deviceNo) { return (short)not_simulated(deviceNo); }
