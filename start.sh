#!/bin/bash
# Builds DST and starts it under Mono with the stand-ins; a copy of the seed SCCM site is kept in .run/.
set -e
. "$(dirname "$0")/env.sh"
dotnet build "$ROOT/src/DST.vbproj" -v q -nologo
mkdir -p "$ROOT/.run"
[ -f "$ROOT/.run/site.json" ] || cp "$ROOT/stubs/ConfigurationManager/site.json" "$ROOT/.run/site.json"
export DST_SCCM_SITE="$ROOT/.run/site.json"
exec mono "$ROOT/src/bin/Debug/net48/DST.exe" "$@"
