#!/usr/bin/env bash
# Builds FindPathChanges if needed and starts it under Mono; its arguments are passed on.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$here/src" -nologo -v q
PATH="$here/stubs/bin:$PATH" MONO_IOMAP=all exec mono "$here/src/bin/Debug/net48/FindPathChanges.exe" "$@"
