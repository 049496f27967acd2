#!/usr/bin/env bash
# The test command: builds FreeFtp and its tests, starts pure-ftpd (../ftpd.sh) and runs the
# tests under Xvfb and Mono, in a home folder of their own.
set -e
cd "$(dirname "$0")"
dotnet build FreeFtp.Tests.vbproj
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472)/xunit.console.exe
export FTP_ROOT=${FTP_ROOT:-/srv/freeftp}
bash ../ftpd.sh
export HOME=$(mktemp -d) MONO_IOMAP=all PATH="$PWD/../stubs:$PATH"
export EXPLORER_LOG=$HOME/explorer.log
xvfb-run -a mono "$runner" bin/Debug/net48/FreeFtp.Tests.dll -noappdomain "$@"
