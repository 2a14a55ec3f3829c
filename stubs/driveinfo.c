/* Stand-in for BatchSubtitlesConverter.dll, the program's native drive-information library (a
 * device): the four functions that LicLoader calls through HDiskInfo, reporting this machine's
 * mounted drives plainly. Drive i is the i-th mount of a /dev device, lettered from "C:\".
 * Returned strings are allocated with malloc; the runtime frees them. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/statvfs.h>

#define MAX_DRIVES 24

static char devices[MAX_DRIVES][256];
static char mounts[MAX_DRIVES][256];

static short load_drives(void)
{
    short count = 0;
    char device[256], mount[256];
    FILE *f = fopen("/proc/mounts", "r");
    if (!f)
        return 0;
    while (count < MAX_DRIVES && fscanf(f, "%255s %255s %*[^\n]", device, mount) == 2) {
        if (strncmp(device, "/dev/", 5) == 0) {
            strcpy(devices[count], device);
            strcpy(mounts[count], mount);
            count++;
        }
    }
    fclose(f);
    return count;
}

static char *text(const char *s)
{
    return strcpy(malloc(strlen(s) + 1), s);
}

short GetDriveCount(void)
{
    return load_drives();
}

char *GetDriveLetter(unsigned char index)
{
    char letter[4] = {(char)('C' + index), ':', '\\', 0};
    return text(index < load_drives() ? letter : "");
}

/* The id of the drive's file system, as hex. */
char *GetSerialNumber(short index)
{
    char serial[32] = "";
    struct statvfs st;
    if (index >= 0 && index < load_drives() && statvfs(mounts[index], &st) == 0)
        snprintf(serial, sizeof serial, "%08lX", (unsigned long)st.f_fsid);
    return text(serial);
}

/* "External" for a removable device, else "Fixed". */
char *GetMediaType(short index)
{
    char path[300], removable = '0';
    FILE *f;
    if (index < 0 || index >= load_drives())
        return text("");
    snprintf(path, sizeof path, "/sys/class/block/%s/removable", strrchr(devices[index], '/') + 1);
    if ((f = fopen(path, "r")) != NULL) {
        removable = (char)fgetc(f);
        fclose(f);
    }
    return text(removable == '1' ? "External" : "Fixed");
}
