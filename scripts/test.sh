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
xvfb-run -a -s "-screen 0 1280x1024x24" timeout -k 10 900 mono --debug "$XUNIT" $dlls -nologo -nocolor -noshadow -parallel none 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
# Sum the runner's per-assembly lines "Total: N, Errors: E, Failed: F, Skipped: S".
summaries=$(grep -c "Total: *[0-9]*, Errors:" "$log")
read -r total errors failed skipped < <(sed -n 's/.*Total: *\([0-9]*\), Errors: *\([0-9]*\), Failed: *\([0-9]*\), Skipped: *\([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
  awk '{t += $1; e += $2; f += $3; s += $4} END {if (NR) print t, e, f, s}')
rm -f "$log"
if [ -z "${total:-}" ]; then echo "0 passed, 1 failed"; exit 1; fi
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
# Mono has been seen to crash in fontconfig while shutting down after every test has reported;
# the results count once every assembly has printed its summary.
ndlls=$(echo $dlls | wc -w)
[ "$rc" = 0 ] || echo "test runner exit code $rc ($summaries of $ndlls assembly summaries printed)"
[ "$summaries" -ge "$ndlls" ] && [ "$((failed + errors))" = 0 ] && [ "$total" -gt 0 ]
