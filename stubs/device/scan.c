/* Stand-in for the handheld's scanner DLL (ITCScan.DLL / itcscan.DLL): plain stand-in, not the
 * maker's code. Barcodes are the lines of the file or FIFO named by ITC_SCAN_INPUT, read in
 * order (a file is followed as it grows); their symbology is ITC_SCAN_SYMBOLOGY (default 6,
 * UPC/EAN). Scanner ports are ITC_SCAN_PORTS (comma separated, default "default"), Bluetooth
 * scanner names ITC_SCAN_BT_NAMES (comma separated, default none). Settings are remembered
 * for their getters. See README.md, "Stand-ins (stubs/)". */
#include <fcntl.h>
#include <pthread.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>
#include "device.h"

#define MSG_BARCODEDATA_READ 0
#define MSG_BARCODEDATA_CANCELED 1
#define MSG_BARCODEDATA_ERROR 2
#define MSG_SCANNER_NOTIFY 3
#define NOTIFY_DEVICE_ADDED 1
#define NOTIFY_PORT_CHANGE_DEVICE_ENABLED 2
#define E_READ_TIMEOUT ((int)0xC1600004)
#define E_RESPONSE_TOO_BIG ((int)0xC104001B)
#define E_INVALIDSETTINGFILE (-26)
#define E_FAILORNONSUPPORT (-22)
#define BARCODE_DATA_TYPE_ASCII 1
#define MAX_BARCODE 4096

static pthread_mutex_t scan_lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t scan_wake = PTHREAD_COND_INITIALIZER;
static int current_handle, closed, wait_event, auto_read, cancel_pending, all_scanners, notified;
static int discarded_messages, discarded_bytes, next_device, port_index, bt_index;
static unsigned read_buffer_size = 2048;
static int input_fd = -1, input_len;
static char input_path[1024];
static char input[MAX_BARCODE * 2];
static char barcode[MAX_BARCODE];
static int barcode_len;

/* Next non-empty line of ITC_SCAN_INPUT into out (cut at max), its length, or -1 when none yet. */
static int next_line(char *out, int max)
{
    for (;;) {
        char *nl = memchr(input, '\n', input_len);
        int len, used;
        if (!nl && input_len < (int)sizeof input) {
            const char *path = getenv("ITC_SCAN_INPUT");
            if (input_fd < 0 && path && *path)
                input_fd = open(path, O_RDONLY | O_NONBLOCK);
            int n = input_fd < 0 ? 0 : (int)read(input_fd, input + input_len, sizeof input - input_len);
            if (n > 0) {
                input_len += n;
                continue;
            }
            if (input_len == 0)
                return -1;
        }
        len = nl ? (int)(nl - input) : input_len;
        used = nl ? len + 1 : len;
        if (len > 0 && input[len - 1] == '\r')
            len--;
        memcpy(out, input, len < max ? len : max);
        memmove(input, input + used, input_len - used);
        input_len -= used;
        if (len > 0)
            return len;
    }
}

static int symbology(void)
{
    const char *s = getenv("ITC_SCAN_SYMBOLOGY");
    return s && *s ? atoi(s) : 6;
}

/* Item i of a comma separated list in an environment variable; returns the number of items. */
static int list_item(const char *var, const char *fallback, int i, char *out, int max)
{
    const char *s = getenv(var);
    int count = 0;
    if (!s)
        s = fallback;
    while (*s) {
        int len = (int)strcspn(s, ",");
        if (count == i && out)
            snprintf(out, max, "%.*s", len, s);
        count++;
        s += len;
        if (*s == ',')
            s++;
    }
    return count;
}

static int in_list(const char *var, const char *fallback, const char *name)
{
    char item[256];
    int count = list_item(var, fallback, 0, NULL, 0);
    for (int i = 0; i < count; i++) {
        list_item(var, fallback, i, item, sizeof item);
        if (strcmp(item, name) == 0)
            return 1;
    }
    return 0;
}

/* Key of a setting of the device that SetActionOnNextDevice named (0: the reader's own). */
static const char *device_key(char *key, int keylen, const char *name)
{
    snprintf(key, keylen, "scan/%d/%s", next_device, name);
    next_device = 0;
    return key;
}

static void set_flag(const char *name, int value)
{
    char key[64], text[16];
    snprintf(text, sizeof text, "%d", value);
    store_set(device_key(key, sizeof key, name), text);
}

static int open_reader(int *handle, const char *device)
{
    pthread_mutex_lock(&scan_lock);
    *handle = ++current_handle;
    closed = wait_event = auto_read = cancel_pending = notified = next_device = 0;
    all_scanners = device && strcmp(device, "AllScanners") == 0;
    /* A new reader of the same input goes on where the last one stopped: each line is one scan. */
    const char *path = getenv("ITC_SCAN_INPUT");
    if (!path || strcmp(path, input_path) != 0) {
        if (input_fd >= 0)
            close(input_fd);
        input_fd = -1;
        input_len = 0;
        snprintf(input_path, sizeof input_path, "%s", path ? path : "");
    }
    pthread_cond_broadcast(&scan_wake);
    pthread_mutex_unlock(&scan_lock);
    return 0;
}

int ITCSCAN_Open(int *handle, const char *device) { return open_reader(handle, device); }
int ITCSCAN_Open2(int *handle, const char *device, void *hwnd) { return open_reader(handle, device); }

int ITCSCAN_Close(int handle)
{
    pthread_mutex_lock(&scan_lock);
    if (handle == current_handle)
        closed = 1;
    pthread_cond_broadcast(&scan_wake);
    pthread_mutex_unlock(&scan_lock);
    return 0;
}

int ITCSCAN_OldRead(int handle, unsigned char *buffer, unsigned size, unsigned *returned, int timeout,
                    unsigned *symbology_id, unsigned *data_type)
{
    char line[MAX_BARCODE];
    int len;
    struct timespec start, now;
    clock_gettime(CLOCK_MONOTONIC, &start);
    pthread_mutex_lock(&scan_lock);
    while ((len = next_line(line, sizeof line)) < 0 && clock_gettime(CLOCK_MONOTONIC, &now) == 0
           && (now.tv_sec - start.tv_sec) * 1000 + (now.tv_nsec - start.tv_nsec) / 1000000 < timeout) {
        pthread_mutex_unlock(&scan_lock);
        usleep(50000);   /* look at the input again in 50 ms, up to the timeout (ms) */
        pthread_mutex_lock(&scan_lock);
    }
    pthread_mutex_unlock(&scan_lock);
    if (len < 0)
        return E_READ_TIMEOUT;
    if ((unsigned)len > size || len > MAX_BARCODE)
        return E_RESPONSE_TOO_BIG;
    memcpy(buffer, line, len);
    *returned = len;
    *symbology_id = symbology();
    *data_type = BARCODE_DATA_TYPE_ASCII;
    return 0;
}

int ITCSCAN_WinAsyncRead(int handle, void *hwnd, unsigned size)
{
    read_buffer_size = size;
    return 0;
}

void ITCSCAN_SetWaitEvent(int handle)
{
    pthread_mutex_lock(&scan_lock);
    wait_event = 1;
    pthread_cond_broadcast(&scan_wake);
    pthread_mutex_unlock(&scan_lock);
}

void ITCSCAN_SetAutoReadFlag(int handle, int on)
{
    pthread_mutex_lock(&scan_lock);
    auto_read = on;
    pthread_cond_broadcast(&scan_wake);
    pthread_mutex_unlock(&scan_lock);
}

void ITCSCAN_WinStopReading(int handle)
{
    pthread_mutex_lock(&scan_lock);
    wait_event = auto_read = 0;
    pthread_mutex_unlock(&scan_lock);
}

void ITCSCAN_SetContinuousReadFlag(int handle, int on) { set_flag("continuous", on); }

/* Blocks until a message is due: the scanners found (AllScanners), a CancelNetRead, or a barcode
 * while reading is on (SetWaitEvent plus the auto-read flag, until a cancel). Non-zero once closed. */
int ITCSCAN_GetBarcodeMessage(int handle, int *type, int *data)
{
    int result = -1;
    pthread_mutex_lock(&scan_lock);
    while (handle == current_handle && !closed) {
        struct timespec until;
        if (all_scanners && notified < list_item("ITC_SCAN_PORTS", "default", 0, NULL, 0)) {
            *type = MSG_SCANNER_NOTIFY;
            *data = ++notified;
            result = 0;
            break;
        }
        if (cancel_pending) {
            cancel_pending = 0;
            *type = MSG_BARCODEDATA_CANCELED;
            *data = 0;
            result = 0;
            break;
        }
        if (wait_event && auto_read && (barcode_len = next_line(barcode, sizeof barcode)) >= 0) {
            *type = (unsigned)barcode_len > read_buffer_size || barcode_len > MAX_BARCODE
                        ? MSG_BARCODEDATA_ERROR : MSG_BARCODEDATA_READ;
            *data = *type == MSG_BARCODEDATA_READ ? 1 : E_RESPONSE_TOO_BIG;
            result = 0;
            break;
        }
        clock_gettime(CLOCK_REALTIME, &until);
        until.tv_nsec += 50000000;   /* look at the input again in 50 ms */
        if (until.tv_nsec >= 1000000000) {
            until.tv_sec++;
            until.tv_nsec -= 1000000000;
        }
        pthread_cond_timedwait(&scan_wake, &scan_lock, &until);
    }
    pthread_mutex_unlock(&scan_lock);
    return result;
}

static void scanned_values(int *bytes, int *symbology_id, int *data_type, unsigned char *buffer)
{
    *bytes = barcode_len;
    *symbology_id = symbology();
    *data_type = BARCODE_DATA_TYPE_ASCII;
    if (buffer)
        memcpy(buffer, barcode, barcode_len);
}

void GetScannedDataValues3(intptr_t message, int *bytes, int *symbology_id, int *data_type,
                           unsigned char *buffer, int *device, int *detail)
{
    scanned_values(bytes, symbology_id, data_type, buffer);
    *device = 0;
    *detail = 0;
}

void GetScannedDataValues2(intptr_t message, int *bytes, int *symbology_id, int *data_type,
                           unsigned char *buffer, int *device)
{
    scanned_values(bytes, symbology_id, data_type, buffer);
    *device = 0;
}

void GetScannedDataValues(int handle, int *bytes, int *symbology_id, int *data_type)
{
    scanned_values(bytes, symbology_id, data_type, NULL);
}

void GetScannedDataBuffer(int handle, void *buffer) { memcpy(buffer, barcode, barcode_len); }

/* A network read's cancel is posted to the reading thread; CancelRead's is not (its caller raises the event). */
static void cancel(int flush, int post)
{
    char line[MAX_BARCODE];
    int len;
    pthread_mutex_lock(&scan_lock);
    discarded_messages = discarded_bytes = 0;
    while (flush && (len = next_line(line, sizeof line)) >= 0) {
        discarded_messages++;
        discarded_bytes += len;
    }
    wait_event = 0;
    cancel_pending = post;
    pthread_cond_broadcast(&scan_wake);
    pthread_mutex_unlock(&scan_lock);
}

int ITCSCAN_CancelRead(int handle, int flush, int *messages, int *bytes)
{
    cancel(flush, 0);
    *messages = discarded_messages;
    *bytes = discarded_bytes;
    return 0;
}

int ITCSCAN_CancelNetRead(int handle, int flush)
{
    cancel(flush, 1);
    return 0;
}

void GetCanceledDataValues(int handle, int *bytes, int *messages)
{
    *bytes = discarded_bytes;
    *messages = discarded_messages;
}

/* Message data n (1-based) names the n-th port of ITC_SCAN_PORTS; its device handle is n. */
void GetNotificationValues(intptr_t message, int *group, int *state, int *device, int *port_id,
                           char *friendly_name, char *device_type, char *port_name)
{
    list_item("ITC_SCAN_PORTS", "default", (int)message - 1, port_name, 64);
    snprintf(friendly_name, 64, "%s", port_name);
    snprintf(device_type, 64, "Scanner");
    *group = NOTIFY_DEVICE_ADDED;
    *state = NOTIFY_PORT_CHANGE_DEVICE_ENABLED;
    *device = (int)message;
    *port_id = (int)message - 1;
}

int ITCSCAN_SetActionOnNextDevice(int handle, int device)
{
    next_device = device;
    return 0;
}

int ITCSCAN_SetTriggerScanner(int handle, int on) { set_flag("trigger", on); return 0; }
int ITCSCAN_SetScannerEnable(int handle, int on) { set_flag("enable", on); return 0; }
int ITCSCAN_SetDataLED(int handle, int on) { set_flag("dataled", on); return 0; }
int ITCSCAN_SetReadLED(int handle, int on) { set_flag("readled", on); return 0; }
int ITCSCAN_IssueBeep(int handle) { return 0; }

int ITCSCAN_GetScannerEnable(int handle, int *on)
{
    char key[64];
    *on = store_get_int(device_key(key, sizeof key, "enable"), 1);
    return 0;
}

int ITCSCAN_SetScannerFilterGrid(int handle, const char *grid)
{
    char key[64];
    store_set(device_key(key, sizeof key, "grid"), grid);
    return 0;
}

int ITCSCAN_GetScannerFilterGrid(int handle, char *grid, int *length)
{
    char key[64];
    *grid = 0;
    store_get(device_key(key, sizeof key, "grid"), grid, *length);
    *length = (int)strlen(grid);
    return 0;
}

int ITCSCAN_SetAttribute(int handle, int attribute, const unsigned char *data, int size)
{
    char name[32], key[64], value[600] = "";
    for (int i = 0; i < size && i < 256; i++)
        snprintf(value + 2 * i, 3, "%02X", data[i]);
    snprintf(name, sizeof name, "attr/%d", attribute);
    store_set(device_key(key, sizeof key, name), value);
    return 0;
}

void ITCSCAN_GetErrorString(int hresult, char *text) { sprintf(text, "Scanner error 0x%08X", (unsigned)hresult); }

int ITCSCAN_GetNumberOfDevices(int handle, int *count)
{
    *count = list_item("ITC_SCAN_PORTS", "default", 0, NULL, 0);
    return 0;
}

int ITCSCAN_GetNumberOfBluetoothScanners(int handle) { return list_item("ITC_SCAN_BT_NAMES", "", 0, NULL, 0); }

int ITCSCAN_GetScannerPortNames(int handle, char *name, int first)
{
    if (first)
        port_index = 0;
    if (port_index >= list_item("ITC_SCAN_PORTS", "default", 0, NULL, 0))
        return -1;
    list_item("ITC_SCAN_PORTS", "default", port_index++, name, 255);
    return 0;
}

int ITCSCAN_GetBluetoothScannerNames(int handle, char *name, int *chars, int first)
{
    if (first)
        bt_index = 0;
    if (bt_index >= list_item("ITC_SCAN_BT_NAMES", "", 0, NULL, 0))
        return -1;
    list_item("ITC_SCAN_BT_NAMES", "", bt_index++, name, 255);
    *chars = (int)strlen(name);
    return 0;
}

/* Command calls: settings are remembered per scanner, reads and status answer them. */
static const char *own_scope(char *scope, int len)
{
    snprintf(scope, len, "scan/%d", next_device);
    next_device = 0;
    return scope;
}

int ITCSCAN_SetupCommandSettings(int handle, const unsigned char *cmd, int size)
{
    char scope[32];
    command_set(own_scope(scope, sizeof scope), cmd, size);
    return 1;
}

int ITCSCAN_ControlCommandSettings(int handle, const unsigned char *cmd, int size)
{
    return ITCSCAN_SetupCommandSettings(handle, cmd, size);
}

int ITCSCAN_SetupComandRead(int handle, const unsigned char *cmd, int size, unsigned char *ret, int *retsize)
{
    char scope[32];
    command_read(own_scope(scope, sizeof scope), cmd, size, ret, retsize);
    return 1;
}

int ITCSCAN_StatusCommand(int handle, const unsigned char *cmd, int size, unsigned char *ret, int *retsize)
{
    return ITCSCAN_SetupComandRead(handle, cmd, size, ret, retsize);
}

static int named_set(const char *var, const char *fallback, const char *name, const unsigned char *cmd, int size)
{
    if (!in_list(var, fallback, name))
        return 0;
    command_set(name, cmd, size);
    return 1;
}

static int named_read(const char *var, const char *fallback, const char *name, const unsigned char *cmd, int size,
                      unsigned char *ret, int *retsize)
{
    if (!in_list(var, fallback, name))
        return 0;
    command_read(name, cmd, size, ret, retsize);
    return 1;
}

static int all_bt_set(const unsigned char *cmd, int size)
{
    char name[256];
    int count = list_item("ITC_SCAN_BT_NAMES", "", 0, NULL, 0);
    for (int i = 0; i < count; i++) {
        list_item("ITC_SCAN_BT_NAMES", "", i, name, sizeof name);
        command_set(name, cmd, size);
    }
    return count > 0;
}

int ITCSCAN_SetupComandReadWithPortName(int h, const char *port, const unsigned char *cmd, int size, unsigned char *ret, int *retsize)
{
    return named_read("ITC_SCAN_PORTS", "default", port, cmd, size, ret, retsize);
}

int ITCSCAN_StatusCommandWithPortName(int h, const char *port, const unsigned char *cmd, int size, unsigned char *ret, int *retsize)
{
    return named_read("ITC_SCAN_PORTS", "default", port, cmd, size, ret, retsize);
}

int ITCSCAN_SetupCommandReadWithBTScannerName(int h, const char *name, const unsigned char *cmd, int size, unsigned char *ret, int *retsize)
{
    return named_read("ITC_SCAN_BT_NAMES", "", name, cmd, size, ret, retsize);
}

int ITCSCAN_StatusCommandWithBTScannerName(int h, const char *name, const unsigned char *cmd, int size, unsigned char *ret, int *retsize)
{
    return named_read("ITC_SCAN_BT_NAMES", "", name, cmd, size, ret, retsize);
}

int ITCSCAN_SetupCommandSettingsWithPortName(int h, const char *port, const unsigned char *cmd, int size)
{
    return named_set("ITC_SCAN_PORTS", "default", port, cmd, size);
}

int ITCSCAN_ControlCommandSettingsWithPortName(int h, const char *port, const unsigned char *cmd, int size)
{
    return named_set("ITC_SCAN_PORTS", "default", port, cmd, size);
}

int ITCSCAN_SetupCommandSettingsWithBTScannerName(int h, const char *name, const unsigned char *cmd, int size)
{
    return named_set("ITC_SCAN_BT_NAMES", "", name, cmd, size);
}

int ITCSCAN_ControlCommandSettingsWithBTScannerName(int h, const char *name, const unsigned char *cmd, int size)
{
    return named_set("ITC_SCAN_BT_NAMES", "", name, cmd, size);
}

int ITCSCAN_SetupCommandSettingsWithAllBTScanner(int h, const unsigned char *cmd, int size) { return all_bt_set(cmd, size); }
int ITCSCAN_ControlCommandSettingsWithAllBTScanner(int h, const unsigned char *cmd, int size) { return all_bt_set(cmd, size); }

/* Symbology settings (CharSet.Unicode): "Key=Value" per port, the value XML-escaped by the caller. */
static void xml_unescape(char *s)
{
    static const char *names[] = { "&amp;", "&lt;", "&gt;", "&quot;", "&apos;" };
    static const char chars[] = "&<>\"'";
    char *out = s;
    while (*s) {
        int i;
        for (i = 0; i < 5 && strncmp(s, names[i], strlen(names[i])) != 0; i++)
            ;
        if (i < 5) {
            *out++ = chars[i];
            s += strlen(names[i]);
        } else {
            *out++ = *s++;
        }
    }
    *out = 0;
}

int ITCSCAN_SetBarcodeConfiguration(const wchar16 *port, const wchar16 *setting)
{
    char name[128], text[1024], key[1200], *value;
    wide_to_utf8(port, name, sizeof name);
    wide_to_utf8(setting, text, sizeof text);
    value = strchr(text, '=');
    if (!value)
        return E_FAILORNONSUPPORT;
    *value++ = 0;
    xml_unescape(value);
    snprintf(key, sizeof key, "cfg/%s/%s", name, text);
    store_set(key, value);
    return 0;
}

int ITCSCAN_GetBarcodeConfiguration(const wchar16 *port, const wchar16 *setting, wchar16 *out, int outlen)
{
    char name[128], text[1024], key[1200], value[1024];
    wide_to_utf8(port, name, sizeof name);
    wide_to_utf8(setting, text, sizeof text);
    snprintf(key, sizeof key, "cfg/%s/%s", name, text);
    if (!store_get(key, value, sizeof value))
        strcpy(value, "0");   /* a setting never set reads as a number */
    utf8_to_wide(value, out, outlen);
    return 0;
}

int ITCSCAN_SetBarcodeConfigurationFromFile(const wchar16 *file)
{
    char path[1024];
    wide_to_utf8(file, path, sizeof path);
    return access(path, R_OK) == 0 ? 0 : E_INVALIDSETTINGFILE;
}

void ITCSCAN_SetDataMapperLog(int on) { store_set("cfg/datamapperlog", on ? "1" : "0"); }
