#!/usr/bin/env bash
# Builds the three parts and runs every test under Mono. The tests open Windows Forms, so they run
# under xvfb-run where there is no display; the server client's tests talk to the SQL Server and
# CYBELIO service stand-ins, which are started here on 127.0.0.1 with a fresh data folder.
set -eu
cd "$(dirname "$0")"
[ -n "${DISPLAY:-}" ] || exec xvfb-run -a bash "$0" "$@"
dotnet build CYBELIO.slnx
packages=${NUGET_PACKAGES:-$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')}
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all

python3 stubs/sqlserver/sqlserver.py --data "$(mktemp -d)" & server=$!
trap 'kill $server' EXIT
for _ in $(seq 50); do (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done

mono "$runner" 001_AxXceedZipLib/tests/bin/Debug/net48/AxXceedZipLib.Tests.dll
# My Documents (HOME under Mono) is a temporary folder for the wizard's tests.
(cd 002_DraraLin/tests/bin/Debug/net48 && HOME=$(mktemp -d) mono "$runner" DraraLin.Tests.dll)
(cd 003_SolraVel/tests/bin/Debug/net48 && mono "$runner" SolraVel.Tests.dll)
