/*
 * Stand-in for Windows' display functions (user32.dll), for running the program under Mono on
 * Linux. It exports only what the program calls: EnumDisplayDevicesA and EnumDisplaySettings, with
 * the structure layouts that src/DisplayInterop.vb declares. Its answers come from a display table,
 * a text file named by the environment variable DISPLAY_TABLE, read at every call.
 *
 * One adapter a line, fields separated by '|'; empty lines and lines starting with '#' are skipped:
 *   device name|adapter text|monitor text (may be empty)|state flags|x|y|current mode|modes
 * A mode is written WIDTHxHEIGHTxBITS@HZ, such as 1920x1080x32@60; the modes are separated by
 * spaces, and a current mode of "-" means the adapter has none (it is not attached).
 *
 * Build: gcc -shared -fPIC -o stubs/libuser32.so stubs/user32.c
 * Mono finds it for "user32.dll" through LD_LIBRARY_PATH.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef struct {
    int cb;
    char DeviceName[32];
    char DeviceString[128];
    int StateFlags;
    char DeviceID[128];
    char DeviceKey[128];
} DisplayDevice;

typedef struct {
    char DeviceName[32];
    unsigned short SpecVersion, DriverVersion, Size, DriverExtra;
    unsigned int Fields;
    int X, Y;
    unsigned int DisplayOrientation, DisplayFixedOutput;
    short Color, Duplex, YResolution, TTOption, Collate;
    char FormName[32];
    unsigned short LogPixels;
    unsigned int BitsPerPel, PelsWidth, PelsHeight, DisplayFlags, DisplayFrequency;
    unsigned int ICMMethod, ICMIntent, MediaType, DitherType, Reserved1, Reserved2;
    unsigned int PanningWidth, PanningHeight;
} DeviceMode;

enum { FIELD_COUNT = 8 };
enum { DM_POSITION = 0x20, DM_BITSPERPEL = 0x40000, DM_PELSWIDTH = 0x80000,
       DM_PELSHEIGHT = 0x100000, DM_DISPLAYFREQUENCY = 0x400000 };

typedef struct {
    char line[2048];
    char *field[FIELD_COUNT];
} TableRow;

/* Finds the adapter named wanted or, when wanted is NULL, the index-th adapter of the table. */
static int find_adapter(const char *wanted, int index, TableRow *row)
{
    const char *path = getenv("DISPLAY_TABLE");
    FILE *table = path ? fopen(path, "r") : NULL;
    int found = 0;
    if (!table)
        return 0;
    while (!found && fgets(row->line, sizeof row->line, table)) {
        char *rest = row->line;
        int count = 0;
        row->line[strcspn(row->line, "\r\n")] = '\0';
        if (row->line[0] == '\0' || row->line[0] == '#')
            continue;
        while (count < FIELD_COUNT && rest)
            row->field[count++] = strsep(&rest, "|");
        if (count == FIELD_COUNT)
            found = wanted ? strcmp(row->field[0], wanted) == 0 : index-- == 0;
    }
    fclose(table);
    return found;
}

int EnumDisplayDevicesA(const char *device, int number, DisplayDevice *result, int flags)
{
    TableRow row;
    (void)flags;
    if (number < 0 || !find_adapter(device, number, &row))
        return 0;
    if (device) {
        /* The adapter's monitors: this table gives each adapter at most one. */
        if (number > 0 || row.field[2][0] == '\0')
            return 0;
        snprintf(result->DeviceName, sizeof result->DeviceName, "%s\\Monitor0", device);
        snprintf(result->DeviceString, sizeof result->DeviceString, "%s", row.field[2]);
        result->StateFlags = 3;
    } else {
        snprintf(result->DeviceName, sizeof result->DeviceName, "%s", row.field[0]);
        snprintf(result->DeviceString, sizeof result->DeviceString, "%s", row.field[1]);
        result->StateFlags = atoi(row.field[3]);
    }
    result->DeviceID[0] = '\0';
    result->DeviceKey[0] = '\0';
    return 1;
}

/* Mode number -1 reads the current mode, with the adapter's position; 0, 1 ... the list. */
int EnumDisplaySettings(const char *device, int number, DeviceMode *mode)
{
    TableRow row;
    char *text, *rest;
    unsigned int width, height, bits, frequency;
    int current = number == -1;
    if (!device || !find_adapter(device, 0, &row))
        return 0;
    if (current) {
        text = row.field[6];
    } else {
        rest = row.field[7];
        do
            text = strsep(&rest, " ");
        while (text && (*text == '\0' || number-- > 0));
    }
    if (!text || sscanf(text, "%ux%ux%u@%u", &width, &height, &bits, &frequency) != 4)
        return 0;
    snprintf(mode->DeviceName, sizeof mode->DeviceName, "%s", device);
    mode->Fields = DM_BITSPERPEL | DM_PELSWIDTH | DM_PELSHEIGHT | DM_DISPLAYFREQUENCY;
    mode->PelsWidth = width;
    mode->PelsHeight = height;
    mode->BitsPerPel = bits;
    mode->DisplayFrequency = frequency;
    if (current) {
        mode->Fields |= DM_POSITION;
        mode->X = atoi(row.field[4]);
        mode->Y = atoi(row.field[5]);
    }
    return 1;
}
