#!/usr/bin/env bash
# Builds every project that builds here (the desktop program, the feed site and its example host,
# and both test projects) and runs all tests under Mono, the desktop ones under Xvfb.
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build tests/AppTests/AppTests.vbproj && dotnet build tests/WebTests/WebTests.csproj || { echo "0 passed, 1 failed"; exit 1; }
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
passed=0 failed=0
app=tests/AppTests/bin/Debug/net48/AppTests.dll
# ExitTests runs alone, last of the desktop tests: it leaves Mono's browser engine unusable.
for run in "$app -noclass ExitTests" "$app -class ExitTests" tests/WebTests/bin/Debug/net48/WebTests.dll; do
    out=$(timeout 1200 xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner" $run 2>&1)
    echo "$out"
    # The summary line decides: Mono may print noise while unloading after the tests have run.
    read -r total errors bad < <(sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+),.*/\1 \2 \3/p' <<<"$out")
    if [ -z "${total:-}" ]; then failed=$((failed + 1)); continue; fi
    passed=$((passed + total - errors - bad)) failed=$((failed + errors + bad))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
