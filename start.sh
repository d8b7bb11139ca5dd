#!/usr/bin/env bash
# Builds and starts JALRORIA under Mono (under xvfb-run where there is no display).
set -u
cd "$(dirname "$0")"
dotnet build src -nologo -v q || exit 1
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/net48/JALRORIA.exe; fi
exec mono src/bin/Debug/net48/JALRORIA.exe
