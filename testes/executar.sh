#!/bin/sh
# Builds every part and runs all tests under Mono, in a virtual display (Xvfb).
set -e
cd "$(dirname "$0")/.."
dotnet build AtosDigitais.slnx
# The tests' own certificate store, with the test certificate and its key, which is also trusted as a
# root. Mono keeps the user's store under $XDG_CONFIG_HOME/.mono; the library opens "MY", Mono's folder is "My".
export XDG_CONFIG_HOME="$(mktemp -d)"
trap 'rm -rf "$XDG_CONFIG_HOME"' EXIT
certmgr -add -c -p teste My testes/dados/tabeliao.pfx >/dev/null
certmgr -add -c -p teste Trust testes/dados/tabeliao.pfx >/dev/null
ln -s My "$XDG_CONFIG_HOME/.mono/certs/MY"
pacotes=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
MONO_IOMAP=all xvfb-run -a mono "$pacotes/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" testes/bin/Debug/net48/Testes.dll
