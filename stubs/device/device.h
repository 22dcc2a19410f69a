/* Stand-in for the handheld's native device DLLs (ITCScan.DLL, ITCImager.DLL, itc50.DLL,
 * coredll.dll): declarations shared by the stand-in's files. Plain stand-in, not the
 * maker's code; see README.md, "Stand-ins (stubs/)". */
#ifndef DEVICE_H
#define DEVICE_H

#include <stdint.h>

typedef uint16_t wchar16;   /* CharSet.Unicode strings arrive as UTF-16 under Mono */

/* String store: what a setter was given, for its getter. */
void store_set(const char *key, const char *value);
int store_get(const char *key, char *out, int outlen);   /* 1 when the key was set */
int store_get_int(const char *key, int fallback);

void wide_to_utf8(const wchar16 *in, char *out, int outlen);
void utf8_to_wide(const char *in, wchar16 *out, int outlen);

/* Command byte strings (group, function, value): a setting stores its last byte under the
 * bytes before it; a read answers the command bytes followed by the stored value. */
void command_set(const char *scope, const unsigned char *cmd, int size);
void command_read(const char *scope, const unsigned char *cmd, int size, unsigned char *ret, int *retsize);

#endif
