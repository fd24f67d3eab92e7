#!/usr/bin/env bash
# Builds the WinLockDll.dll stand-in: libWinLockDll.so into the folder given (default: here).
# Copy it beside PRINOZO.exe; Mono probes libWinLockDll.so for "WinLockDll.dll" there.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
out="${1:-$here}"
mkdir -p "$out"
gcc -shared -fPIC -O2 -o "$out/libWinLockDll.so" "$here/WinLockDll.c"
