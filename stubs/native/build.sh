#!/bin/sh
# build.sh OUTDIR - compiles the native stand-ins of this folder with gcc (called by
# build/Native.targets):
#   kernel32.c      -> OUTDIR/libkaigo_kernel32.so       (GetPrivateProfileString,
#                                                         WritePrivateProfileString, GetDriveType)
#   ReportPrinter.c -> OUTDIR/libkaigo_reportprinter.so  (ReportPrint, ReportPrintXcp)
# Projects build in parallel and each may call this: one call at a time holds OUTDIR/.lock, a
# library is compiled only when it is missing or older than its sources, and it is compiled to a
# temporary name and renamed, so no one sees a half-written file.
set -e
out=$1
src=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$out"
exec 9>"$out/.lock"
flock 9
build() {
    lib=$out/$1
    c=$src/$2
    if [ ! -e "$lib" ] || [ "$c" -nt "$lib" ] || [ "$src/winpath.h" -nt "$lib" ]; then
        gcc -shared -fPIC -O2 -Wall -o "$lib.$$.tmp" "$c"
        mv -f "$lib.$$.tmp" "$lib"
    fi
}
build libkaigo_kernel32.so kernel32.c
build libkaigo_reportprinter.so ReportPrinter.c
