#!/bin/sh
# Stand-in for the device's CAB loader \windows\wceload.exe (run by 001's clsCabInstaller).
# It installs nothing: it records the arguments it was given as one line in the file named by
# WCELOAD_LOG (default /windows/wceload.log) and exits 0, or exits 1 when the CAB file (the
# last argument) is missing or unreadable.
log="${WCELOAD_LOG:-/windows/wceload.log}"
for cab; do :; done
echo "$*" >> "$log"
[ -r "$cab" ] || exit 1
exit 0
