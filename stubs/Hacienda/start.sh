#!/bin/bash
# Builds and starts the tax authority stand-in (token + reception API) on this machine.
# Usage: stubs/Hacienda/start.sh [port] [data folder] [users file]   (default port 8765)
cd "$(dirname "$0")"
dotnet build HaciendaStub.vbproj -nologo -v q >/dev/null || exit 1
exec mono bin/HaciendaStub.exe "$@"
