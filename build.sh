#!/bin/bash
# Builds every part, the stand-ins in stubs/ and the tests.
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/user32/libuser32.so stubs/user32/user32.c
dotnet build All.sln -nologo -v q
