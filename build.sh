#!/bin/bash
# Builds every part, the stand-ins in stubs/ and the tests.
set -e
cd "$(dirname "$0")"
dotnet build All.sln -nologo -v q
