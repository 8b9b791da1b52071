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
log=$(mktemp)
xvfb-run -a -s "-screen 0 1280x1024x24" timeout -k 10 1500 mono --debug "$XUNIT" $dlls -nologo -nocolor -noshadow -parallel none 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
# Sum the runner's per-assembly lines "Total: N, Errors: E, Failed: F, Skipped: S".
read -r total errors failed skipped < <(sed -n 's/.*Total: *\([0-9]*\), Errors: *\([0-9]*\), Failed: *\([0-9]*\), Skipped: *\([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
  awk '{t += $1; e += $2; f += $3; s += $4} END {if (NR) print t, e, f, s}')
rm -f "$log"
if [ -z "${total:-}" ]; then echo "0 passed, 1 failed"; exit 1; fi
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
[ "$rc" = 0 ] && [ "$((failed + errors))" = 0 ] && [ "$total" -gt 0 ]
