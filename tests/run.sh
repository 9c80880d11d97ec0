#!/usr/bin/env bash
# Builds the solution and runs the VB xunit tests under Mono, on a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build WELLANIX.sln -nologo -v q -clp:ErrorsOnly
cd tests/bin/Debug/net48/linux-*/
export MONO_IOMAP=all
exec xvfb-run -a mono xunit.console.exe WELLANIX.Tests.dll -parallel none -noshadow "$@"
