/* Stand-in for the AHid.dll USB HID driver library and the devices behind it, which can't be
   had here. The devices are named by the setting AHID_DEVICES, read when needed: VID:PID in hex
   with an optional :interface (0 when left out), several separated by spaces. Each is a loopback
   device: an output report written to it comes back as an input report with the same report ID
   and bytes. The stand-in holds no licence. Built as x64/AHid.dll beside the program. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/utsname.h>

#define AHID_OK 0
#define AHID_ERROR 1
#define AHID_REPORT_TYPE_INPUT 0
#define AHID_REPORT_TYPE_OUTPUT 1

#define MAX_HANDLES 1024
#define MAX_DEVICES 64
#define MAX_REPORTS 1000

struct report { int id, size; unsigned char *data; };
struct device { int vid, pid, mi, count; struct report reports[MAX_REPORTS]; };
struct registration { int handle, vid, pid, mi, reportId, reportSize, reportType; };

static struct registration registrations[MAX_HANDLES];
static struct device *devices[MAX_DEVICES];
static int lastHandle;

static struct registration *lookup(int handle)
{
    int i;
    for (i = 0; handle != 0 && i < MAX_HANDLES; i++)
        if (registrations[i].handle == handle)
            return &registrations[i];
    return NULL;
}

/* The first attached device in AHID_DEVICES that the handle's VID, PID and interface (-1 for
   any) match, with its queue; NULL when there is none. */
static struct device *attached(struct registration *r)
{
    const char *setting = getenv("AHID_DEVICES");
    char copy[4096], *token, *rest;
    unsigned int vid, pid;
    int mi, i;

    if (r == NULL || setting == NULL || strlen(setting) >= sizeof copy)
        return NULL;
    strcpy(copy, setting);
    for (token = strtok_r(copy, " ", &rest); token != NULL; token = strtok_r(NULL, " ", &rest)) {
        mi = 0;
        if (sscanf(token, "%x:%x:%d", &vid, &pid, &mi) < 2 || (int)vid != r->vid || (int)pid != r->pid
            || (r->mi != -1 && r->mi != mi))
            continue;
        for (i = 0; i < MAX_DEVICES && devices[i] != NULL; i++)
            if (devices[i]->vid == r->vid && devices[i]->pid == r->pid && devices[i]->mi == mi)
                return devices[i];
        if (i == MAX_DEVICES || (devices[i] = calloc(1, sizeof(struct device))) == NULL)
            return NULL;
        devices[i]->vid = r->vid;
        devices[i]->pid = r->pid;
        devices[i]->mi = mi;
        return devices[i];
    }
    return NULL;
}

static void drop(struct device *d, int index)
{
    free(d->reports[index].data);
    memmove(&d->reports[index], &d->reports[index + 1], (d->count - index - 1) * sizeof(struct report));
    d->count--;
}

int AHid_init(const unsigned char *parm)
{
    (void)parm;
    return AHID_OK;
}

int AHid_info(unsigned char *buffer1, int bufferSize1, unsigned char *buffer2, int bufferSize2)
{
    struct utsname name;
    (void)buffer2;
    (void)bufferSize2;

    if (buffer1 == NULL || bufferSize1 <= 0 || uname(&name) != 0)
        return AHID_ERROR;
    snprintf((char *)buffer1, bufferSize1, "%s %s %s", name.sysname, name.release, name.machine);
    return AHID_OK;
}

int AHid_register(int *handle, int vid, int pid, int mi, int reportId, int reportSize, int reportType)
{
    struct registration *r = NULL;
    int i;

    for (i = 0; r == NULL && i < MAX_HANDLES; i++)
        if (registrations[i].handle == 0)
            r = &registrations[i];
    if (r == NULL || handle == NULL)
        return AHID_ERROR;
    r->handle = *handle = ++lastHandle;
    r->vid = vid;
    r->pid = pid;
    r->mi = mi;
    r->reportId = reportId;
    r->reportSize = reportSize;
    r->reportType = reportType;
    return AHID_OK;
}

int AHid_deregister(int *handle)
{
    struct registration *r = handle == NULL ? NULL : lookup(*handle);

    if (r == NULL)
        return AHID_ERROR;
    r->handle = *handle = 0;
    return AHID_OK;
}

int AHid_find(int handle)
{
    return attached(lookup(handle)) != NULL ? AHID_OK : AHID_ERROR;
}

int AHid_identify(int handle, unsigned char *buffer, int bufferSize, int *bytesProcessed)
{
    struct device *d = attached(lookup(handle));
    int n;

    *bytesProcessed = 0;
    if (d == NULL || buffer == NULL || bufferSize <= 0)
        return AHID_ERROR;
    n = snprintf((char *)buffer, bufferSize, "{%08X-%04X-%04X-0000-000000000000}", d->vid, d->pid, d->mi);
    if (n >= bufferSize)
        return AHID_ERROR;
    *bytesProcessed = n + 1;
    return AHID_OK;
}

int AHid_write(int handle, const unsigned char *buffer, int bytesToWrite, int *bytesWritten)
{
    struct registration *r = lookup(handle);
    struct device *d = attached(r);
    struct report *report;

    *bytesWritten = 0;
    if (d == NULL || r->reportType != AHID_REPORT_TYPE_OUTPUT || buffer == NULL || bytesToWrite < 0)
        return AHID_ERROR;
    if (d->count == MAX_REPORTS)
        drop(d, 0);
    report = &d->reports[d->count];
    if ((report->data = malloc(bytesToWrite + 1)) == NULL)
        return AHID_ERROR;
    memcpy(report->data, buffer, bytesToWrite);
    report->id = r->reportId;
    report->size = bytesToWrite;
    d->count++;
    *bytesWritten = bytesToWrite;
    return AHID_OK;
}

int AHid_read(int handle, unsigned char *buffer, int bytesToRead, int *bytesRead)
{
    struct registration *r = lookup(handle);
    struct device *d = attached(r);
    int i;

    *bytesRead = 0;
    if (d == NULL || r->reportType != AHID_REPORT_TYPE_INPUT || buffer == NULL || bytesToRead < 0)
        return AHID_ERROR;
    for (i = 0; i < d->count; i++)
        if (d->reports[i].id == r->reportId) {
            *bytesRead = d->reports[i].size < bytesToRead ? d->reports[i].size : bytesToRead;
            memcpy(buffer, d->reports[i].data, *bytesRead);
            drop(d, i);
            return AHID_OK;
        }
    return AHID_ERROR;
}
