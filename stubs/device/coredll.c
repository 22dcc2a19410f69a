/* Stand-in for the handheld's system DLL (coredll.dll): plain stand-in, not the maker's code.
 * SetLocalTime never changes this machine's clock; it only reports success. GetDeviceUniqueID
 * gives the device serial ITC_DEVICE_SERIAL (this machine's host name when unset) as a
 * 20-byte ID: its first 20 bytes, zero padded. There is no registry: Reg* find no key.
 * See README.md, "Stand-ins (stubs/)". */
#include <string.h>
#include <stdlib.h>
#include <unistd.h>
#include <stdint.h>

#define DEVICE_ID_LENGTH 20
#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INSUFFICIENT_BUFFER 122

int SetLocalTime(const void *system_time) { return 1; }

int GetDeviceUniqueID(const unsigned char *application_data, int application_length, int version,
                      unsigned char *id, int *id_length)
{
    char serial[256] = "";
    const char *s = getenv("ITC_DEVICE_SERIAL");
    if (!s || !*s) {
        gethostname(serial, sizeof serial - 1);
        s = serial;
    }
    if (!id || *id_length < DEVICE_ID_LENGTH) {
        *id_length = DEVICE_ID_LENGTH;
        return ERROR_INSUFFICIENT_BUFFER;
    }
    memset(id, 0, DEVICE_ID_LENGTH);
    memcpy(id, s, strlen(s) < DEVICE_ID_LENGTH ? strlen(s) : DEVICE_ID_LENGTH);
    *id_length = DEVICE_ID_LENGTH;
    return 0;
}

int RegOpenKeyExW(uint32_t key, const char *sub_key, int options, int desired, uint32_t *result) { return ERROR_FILE_NOT_FOUND; }

int RegQueryValueExW(uint32_t key, const char *name, int reserved, int *type, unsigned char *data, int *length)
{
    return ERROR_FILE_NOT_FOUND;
}

int RegCloseKey(uint32_t key) { return 0; }
