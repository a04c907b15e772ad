#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono in Xvfb, with a registry of their own.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build CITSDRGPro.sln -nologo -v q -clp:ErrorsOnly
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export HOME="$(mktemp -d)" MONO_IOMAP=all
xvfb-run -a mono "$runner" tests/bin/Debug/net48/Tests.dll -parallel none -noshadow
