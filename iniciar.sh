#!/bin/sh
# Builds, starts the web-service stand-in at the address the program's settings name, then the program.
# The stand-in stops when the program closes.
set -e
cd "$(dirname "$0")"
dotnet build AtosDigitais.slnx
mono stubs/ServidorSEIAtoDigital/bin/Debug/net48/ServidorSEIAtoDigital.exe http://localhost:8732/ &
servidor=$!
trap 'kill $servidor' EXIT
FONTCONFIG_FILE="$(pwd)/002_VisualizadorAtosDigitais/src/fonts.conf" MONO_IOMAP=all mono 002_VisualizadorAtosDigitais/src/bin/Debug/net48/VisualizadorAtosDigitais.exe
