#!/usr/bin/env bash
# Builds the program and starts it under Mono with its stand-ins.
set -eu
source "$(dirname "$0")/stubs/env.sh"
dotnet build "$root/src/ARBWaveform.vbproj" -o "$out/app" -v q -nologo
mono "$out/app/ARBWaveform.exe"
