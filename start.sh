#!/usr/bin/env bash
# Starts FreeFtp under Mono, with a local pure-ftpd on 127.0.0.1:2121 (site 127.0.0.1:2121,
# user demo, password demo) and the Explorer stand-in of stubs/ on PATH.
set -e
cd "$(dirname "$0")"
bash ftpd.sh
dotnet build src/FreeFtp.vbproj -nologo -v q
export PATH="$PWD/stubs:$PATH" MONO_IOMAP=all
exec mono src/bin/Debug/net48/FreeFtp.exe "$@"
