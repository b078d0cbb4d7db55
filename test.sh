#!/usr/bin/env bash
# Builds everything and runs all tests under Mono (Xvfb when there is no display), against the stand-ins in stubs/.
set -e
cd "$(dirname "$0")"
dotnet build RenteFen.slnx -nologo -v q
export MONO_IOMAP=all
# a large nursery keeps collections (and the finalizers of earlier tests' forms) from running mid-test: under Mono a
# finalized WebBrowser resets the engine every other browser shares, and libgdiplus can free a font twice
export MONO_GC_PARAMS=nursery-size=512m
if [ -z "$DISPLAY" ]; then Xvfb :99 >/dev/null 2>&1 & export DISPLAY=:99; sleep 1; fi
out=$(mktemp)
set +e
timeout 2400 mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/RenteFen.Tests/bin/Debug/net48/RenteFen.Tests.dll -noshadow -parallel none | tee "$out"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" | tail -1 | { read t e f s; echo "$((t-f-e-s)) passed, $((f+e)) failed, $s skipped"; }
exit $rc
