# Sourced by start.sh and test.sh: pwsh from NuGet, and the stand-ins' settings (see README.md).
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
[ -x "$ROOT/.tools/pwsh" ] || dotnet tool install PowerShell --version 7.6.10 --tool-path "$ROOT/.tools" >/dev/null
export PATH="$ROOT/.tools:$PATH"
export DST_PWSH="$ROOT/.tools/pwsh"
export DST_DIRECTORY="$ROOT/stubs/directory.txt"
export PSModulePath="$ROOT/stubs${PSModulePath:+:$PSModulePath}"
export MONO_IOMAP=all
