#!/usr/bin/env bash
# Builds the C stand-ins of stubs/ into stubs/bin: the drive mapper and the PDF printer.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$here/bin"
gcc -shared -fPIC -O2 -Wall -o "$here/bin/windrive.so" "$here/drive/windrive.c" -ldl
real=$(ldconfig -p | awk '/libcups\.so\.2 .*x86-64/ {print $NF; exit}')
gcc -shared -fPIC -O2 -Wall -DREAL_CUPS="\"${real:-/usr/lib/x86_64-linux-gnu/libcups.so.2}\"" \
    -DPPD_FILE="\"$here/printer/pdf.ppd\"" -Wl,-soname,libcups.so.2 \
    -o "$here/bin/libcups.so.2" "$here/printer/cups.c" -ldl
