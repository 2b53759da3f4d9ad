#!/bin/bash
# Builds the user32 stand-in (libuser32stub.so) and a Mono config that maps user32 to it.
# Start a program or the tests with MONO_CONFIG=stubs/user32/bin/mono.config (the system config plus the map).
# Needs gcc, libx11-dev, libxtst-dev, libxres-dev.
set -e
cd "$(dirname "$0")"
mkdir -p bin
gcc -O2 -Wall -shared -fPIC -o bin/libuser32stub.so user32stub.c -lX11 -lXtst -lXRes -lpthread
lib="$PWD/bin/libuser32stub.so"
sed "s#</configuration>#\t<dllmap dll=\"i:user32.dll\" target=\"$lib\"/>\n\t<dllmap dll=\"i:user32\" target=\"$lib\"/>\n</configuration>#" \
    /etc/mono/config > bin/mono.config
