/* Stand-in for the handheld's native device DLLs: the setting store behind the stand-in's
 * getters and setters (kept in memory for the life of the process). Plain stand-in. */
#include <pthread.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include "device.h"

struct entry { struct entry *next; char *key; char *value; };
static struct entry *entries;
static pthread_mutex_t store_lock = PTHREAD_MUTEX_INITIALIZER;

void store_set(const char *key, const char *value)
{
    struct entry *e;
    pthread_mutex_lock(&store_lock);
    for (e = entries; e && strcmp(e->key, key) != 0; e = e->next)
        ;
    if (!e) {
        e = calloc(1, sizeof *e);
        e->key = strdup(key);
        e->next = entries;
        entries = e;
    }
    free(e->value);
    e->value = strdup(value);
    pthread_mutex_unlock(&store_lock);
}

int store_get(const char *key, char *out, int outlen)
{
    struct entry *e;
    pthread_mutex_lock(&store_lock);
    for (e = entries; e && strcmp(e->key, key) != 0; e = e->next)
        ;
    if (e)
        snprintf(out, outlen, "%s", e->value);
    pthread_mutex_unlock(&store_lock);
    return e != NULL;
}

int store_get_int(const char *key, int fallback)
{
    char value[32];
    return store_get(key, value, sizeof value) ? atoi(value) : fallback;
}

/* Each UTF-16 unit is kept as its own 1-3 byte sequence, so any string reads back unchanged. */
void wide_to_utf8(const wchar16 *in, char *out, int outlen)
{
    int n = 0;
    for (; in && *in && n + 4 < outlen; in++) {
        unsigned c = *in;
        if (c < 0x80) {
            out[n++] = (char)c;
        } else if (c < 0x800) {
            out[n++] = (char)(0xC0 | c >> 6);
            out[n++] = (char)(0x80 | (c & 0x3F));
        } else {
            out[n++] = (char)(0xE0 | c >> 12);
            out[n++] = (char)(0x80 | (c >> 6 & 0x3F));
            out[n++] = (char)(0x80 | (c & 0x3F));
        }
    }
    out[n] = 0;
}

void utf8_to_wide(const char *in, wchar16 *out, int outlen)
{
    const unsigned char *s = (const unsigned char *)in;
    int n = 0;
    while (*s && n + 1 < outlen) {
        if (*s < 0x80) {
            out[n++] = *s++;
        } else if (*s < 0xE0 && s[1]) {
            out[n++] = (wchar16)((s[0] & 0x1F) << 6 | (s[1] & 0x3F));
            s += 2;
        } else if (s[1] && s[2]) {
            out[n++] = (wchar16)((s[0] & 0x0F) << 12 | (s[1] & 0x3F) << 6 | (s[2] & 0x3F));
            s += 3;
        } else {
            break;
        }
    }
    out[n] = 0;
}

static void command_key(char *key, int keylen, const char *scope, const unsigned char *cmd, int size)
{
    int n = snprintf(key, keylen, "cmd/%s/", scope);
    for (int i = 0; i < size && n + 3 < keylen; i++)
        n += snprintf(key + n, keylen - n, "%02X", cmd[i]);
}

void command_set(const char *scope, const unsigned char *cmd, int size)
{
    char key[600], value[8];
    if (size < 2)
        return;
    command_key(key, sizeof key, scope, cmd, size - 1);
    snprintf(value, sizeof value, "%d", cmd[size - 1]);
    store_set(key, value);
}

void command_read(const char *scope, const unsigned char *cmd, int size, unsigned char *ret, int *retsize)
{
    char key[600];
    command_key(key, sizeof key, scope, cmd, size);
    memcpy(ret, cmd, size);
    ret[size] = (unsigned char)store_get_int(key, 0);
    *retsize = size + 1;
}
