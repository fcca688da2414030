#!/usr/bin/env bash
# Builds every part and runs every test (xunit under Mono, on a virtual X display).
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# The serial-line stand-in for the device stand-ins' pseudo-terminals (stubs/ptyline.c).
mkdir -p stubs/bin && gcc -shared -fPIC -O2 -o stubs/bin/ptyline.so stubs/ptyline.c -ldl || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner=$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
# The tests run as on a new machine: a HOME that holds no saved settings yet.
home=$(mktemp -d)
passed=0 failed=0 rc=0
for proj in */tests/*.Tests.vbproj; do
  dotnet build "$proj" -c Release -nologo -v q || exit 1
  out=$(mktemp)
  HOME=$home LD_PRELOAD=$PWD/stubs/bin/ptyline.so xvfb-run -a mono "$runner" "$(dirname "$proj")/bin/Release/net48/$(basename "$proj" .vbproj).dll" -parallel none 2>&1 | tee "$out"
  [ "${PIPESTATUS[0]}" = 0 ] || rc=1
  read -r total errors fail skipped < <(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out")
  rm -f "$out"
  [ -n "${total:-}" ] || { rc=1; continue; }
  passed=$((passed + total - errors - fail - skipped)) failed=$((failed + errors + fail))
done
rm -rf "$home"
echo "tests: $passed passed, $failed failed"
exit $rc
