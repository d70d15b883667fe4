#!/usr/bin/env bash
# Builds everything, prepares a fresh test database behind the SQL Server stand-in and runs the
# tests under Mono and Xvfb; ends with the line "N passed, N failed".
set -eo pipefail
cd "$(dirname "$(readlink -f "$0")")/.."
PORT=${PORT:-14330}
BAZA=${BAZA:-CDN_Test}
dotnet build JKMagazyn3.sln -c Release -v q -nologo
stubs/SqlServer/run.sh --fresh "$BAZA" "$PORT"
wynik=$(mktemp)
MONO_IOMAP=all PORT=$PORT BAZA=$BAZA xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
  tests/bin/Release/net48/JKMagazyn3.Tests.exe -parallel none -noshadow 2>&1 | tee "$wynik" || true
razem=$(grep -oP 'Total: \K\d+' "$wynik" | tail -1); bledy=$(grep -oP 'Failed: \K\d+' "$wynik" | tail -1)
echo "$((razem - bledy)) passed, $bledy failed"
[ "$bledy" = 0 ] && [ "$razem" -gt 0 ] && grep -q 'Errors: 0,' "$wynik"
