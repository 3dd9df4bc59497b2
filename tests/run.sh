#!/usr/bin/env bash
# Installs what the build, the device library's stand-in and the tests need, builds them, and runs
# the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
apt-get update
DEBIAN_FRONTEND=noninteractive apt-get install -y mono-runtime libmono-system-windows-forms4.0-cil \
    libmono-system-xml-linq4.0-cil xvfb xauth fonts-ipafont-gothic gcc
gcc -shared -fPIC -o stubs/libTWKB.so stubs/twkb.c
dotnet build tests/it4samplevb.Tests.vbproj
export LD_LIBRARY_PATH=$PWD/stubs TWKB_DEVICES=$PWD/tests/bin/devices.txt
timeout 600 xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
    tests/bin/Debug/net48/it4samplevb.Tests.dll
