/* Stand-in for the device's native library "TWKB.dll", built as libTWKB.so for Mono.
   It is not the maker's library: the connected devices are the lines of the text file that the
   environment variable TWKB_DEVICES names, each a serial and its switch bits, e.g. "KT001234 5".
   The file is read afresh on each call, so editing it presses keys and deleting a line unplugs. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define TWKB_NOT_FOUND 0x00000001

typedef struct { char serial[9]; } device;

/* Finds the line of serial (the first line when serial is NULL); copies its serial and bits. */
static int find(const char *serial, char *found, int *bits)
{
    const char *path = getenv("TWKB_DEVICES");
    FILE *f = path ? fopen(path, "r") : NULL;
    char line[256], name[9];
    int sw, hit = 0;
    if (!f) return 0;
    while (!hit && fgets(line, sizeof line, f))
        if (sscanf(line, "%8s %d", name, &sw) == 2 && (!serial || strcmp(serial, name) == 0)) {
            strcpy(found, name);
            *bits = sw;
            hit = 1;
        }
    fclose(f);
    return hit;
}

int TWKB_Open(device **handle, const char *serial)
{
    device d = { "" };
    int bits;
    if (!find(serial, d.serial, &bits)) return TWKB_NOT_FOUND;
    *handle = malloc(sizeof d);
    **handle = d;
    return 0;
}

int TWKB_GetSerial(device *h, char *serial)
{
    strcpy(serial, h->serial);
    return 0;
}

int TWKB_KeyEnable(device *h, int enable)
{
    char name[9];
    int bits;
    if (!find(h->serial, name, &bits)) return TWKB_NOT_FOUND;
    fprintf(stderr, "TWKB %s: keyboard operation %s\n", h->serial, enable ? "started" : "stopped");
    return 0;
}

int TWKB_ReadSw(device *h, unsigned char *sw, unsigned char led)
{
    char name[9];
    int bits;
    if (!find(h->serial, name, &bits)) return TWKB_NOT_FOUND;
    *sw = (unsigned char)bits;
    return 0;
}

int TWKB_Close(device *h)
{
    free(h);
    return 0;
}
