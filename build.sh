#!/bin/sh
# Builds VSP, Uninstall and the stand-ins into out/, then runs every test under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build -nologo tests/Tests.vbproj
gcc -shared -fPIC -o out/libET60WF60dll.so stubs/ET60WF60dll/ET60WF60dll.c
cp stubs/bin/install.bat stubs/bin/uninst.bat stubs/ET60WF60dll/devices.txt out/
packages="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')"
cp "$packages"xunit.runner.console/2.9.3/tools/net472/* out/
MONO_IOMAP=all xvfb-run -a mono out/xunit.console.exe out/Tests.dll -parallel none -noshadow
