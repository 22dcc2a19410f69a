/* Stand-in for the handheld's virtual wedge entry points (itc50.DLL, CharSet.Unicode): plain
 * stand-in, not the maker's code. Enable state, data grid, preamble, postamble and code page
 * are remembered per device for their getters. See README.md, "Stand-ins (stubs/)". */
#include <stdio.h>
#include <stdlib.h>
#include "device.h"

#define E_INVALIDARG ((int)0x80070057)
#define MAX_DATAGRID_EXCEEDED (-7)

static const char *wedge_key(char *key, int keylen, const wchar16 *device, const char *name)
{
    char dev[128];
    wide_to_utf8(device, dev, sizeof dev);
    snprintf(key, keylen, "wedge/%s/%s", dev, name);
    return key;
}

static int set_text(const wchar16 *device, const char *name, const wchar16 *value, int max, int too_long)
{
    char key[256], text[1024];
    int len = 0;
    while (value[len])
        len++;
    if (len > max)
        return too_long;
    wide_to_utf8(value, text, sizeof text);
    store_set(wedge_key(key, sizeof key, device, name), text);
    return 0;
}

/* The caller's StringBuilder holds max characters. */
static int get_text(const wchar16 *device, const char *name, wchar16 *out, int max)
{
    char key[256], text[1024] = "";
    store_get(wedge_key(key, sizeof key, device, name), text, sizeof text);
    utf8_to_wide(text, out, max + 1);
    return 0;
}

static int set_enabled(const wchar16 *device, const char *value)
{
    char key[256];
    store_set(wedge_key(key, sizeof key, device, "enabled"), value);
    return 0;
}

int ITCWedgeEnable(const wchar16 *device) { return set_enabled(device, "1"); }
int ITCWedgeDisable(const wchar16 *device) { return set_enabled(device, "0"); }

int ITCWedgeIsEnabled(const wchar16 *device, int *enabled)
{
    char key[256];
    *enabled = store_get_int(wedge_key(key, sizeof key, device, "enabled"), 0);
    return 0;
}

int ITCWedgeIsDisabled(const wchar16 *device, int *disabled)
{
    int enabled;
    ITCWedgeIsEnabled(device, &enabled);
    *disabled = !enabled;
    return 0;
}

int ITCWedgeSetDataGrid(const wchar16 *device, const wchar16 *grid) { return set_text(device, "grid", grid, 240, MAX_DATAGRID_EXCEEDED); }
int ITCWedgeGetDataGrid(const wchar16 *device, wchar16 *grid) { return get_text(device, "grid", grid, 240); }
int ITCWedgeSetPreamble(const wchar16 *device, const wchar16 *text) { return set_text(device, "preamble", text, 128, E_INVALIDARG); }
int ITCWedgeGetPreamble(const wchar16 *device, wchar16 *text) { return get_text(device, "preamble", text, 128); }
int ITCWedgeSetPostamble(const wchar16 *device, const wchar16 *text) { return set_text(device, "postamble", text, 128, E_INVALIDARG); }
int ITCWedgeGetPostamble(const wchar16 *device, wchar16 *text) { return get_text(device, "postamble", text, 128); }

int ITCWedgeSetCodePage(const wchar16 *device, unsigned code_page)
{
    char key[256], text[16];
    snprintf(text, sizeof text, "%u", code_page);
    store_set(wedge_key(key, sizeof key, device, "codepage"), text);
    return 0;
}

int ITCWedgeGetCodePage(const wchar16 *device, unsigned *code_page)
{
    char key[256];
    *code_page = (unsigned)store_get_int(wedge_key(key, sizeof key, device, "codepage"), 0);
    return 0;
}
