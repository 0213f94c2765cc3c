#!/bin/sh
# Builds every part and runs all tests under Mono, in a virtual display (Xvfb).
set -e
cd "$(dirname "$0")/.."
dotnet build AtosDigitais.slnx
pacotes=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
MONO_IOMAP=all xvfb-run -a mono "$pacotes/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" testes/bin/Debug/net48/Testes.dll
