#!/bin/sh
# Builds the stand-ins: libUrlmon.so and libWininet.so from urlmon.c, and the setup file that the
# update server stand-in serves, from setup.cs.
here=$(cd "$(dirname "$0")" && pwd)
for lib in Urlmon Wininet; do gcc -shared -fPIC -O2 -o "$here/lib$lib.so" "$here/urlmon.c" || exit 1; done
mcs -nologo -out:"$here/update-server/ieburlbld_setup.exe" "$here/setup.cs"
