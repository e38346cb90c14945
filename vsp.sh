#!/bin/sh
# Starts VSP on this machine (build it first with ./build.sh).
cd "$(dirname "$0")"
. stubs/env.sh
exec mono out/VSP.exe
