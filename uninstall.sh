#!/bin/sh
# Runs Uninstall on this machine from out/, where uninst.bat lies (build it first with ./build.sh).
cd "$(dirname "$0")"
. stubs/env.sh
cd out
exec mono Uninstall.exe
