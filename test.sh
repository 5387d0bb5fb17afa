#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono and Xvfb.
# Extra arguments go to xunit.console (e.g. -method, -class). Exits non-zero when a test fails.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/Melderex.Tests.vbproj -c Release
out=tests/bin/Release/net48
MONO_IOMAP=all xvfb-run -a mono "$out/xunit.console.exe" "$out/Melderex.Tests.dll" -noshadow "$@"
