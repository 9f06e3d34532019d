#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono in a virtual X display, with a
# home folder of their own (settings, registry, date file) and the stand-ins of stubs/bin on PATH.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
HOME="$(mktemp -d)" PATH="$PWD/stubs/bin:$PATH" MONO_IOMAP=all \
    timeout 1200 xvfb-run -a mono "$runner" tests/bin/Debug/net48/FindPathChanges.Tests.dll -parallel none -noshadow "$@"
