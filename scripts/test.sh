#!/usr/bin/env bash
# Builds every part (dotnet build at the root) and runs both test assemblies under Mono and Xvfb.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all

dotnet build VCModul.sln -c Debug -v q -nologo -clp:NoSummary || { echo "build failed"; exit 1; }

runner_dir=$(dotnet msbuild tests/VCModul.Tests/VCModul.Tests.vbproj -getProperty:PkgXunit_runner_console 2>/dev/null | tail -n 1)
XUNIT="$runner_dir/tools/net48/xunit.console.exe"
[ -f "$XUNIT" ] || { echo "xunit console runner not found ($XUNIT)"; exit 1; }

dlls=""
for d in tests/*/bin/Debug/net48/*.Tests.dll; do [ -f "$d" ] && dlls="$dlls $d"; done
xvfb-run -a -s "-screen 0 1280x1024x24" timeout -k 10 1500 mono --debug "$XUNIT" $dlls -nologo -nocolor -noshadow -parallel none
