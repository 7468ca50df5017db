#!/usr/bin/env bash
# Builds the kernel32 stand-in and every program, then runs the xunit tests under Mono and Xvfb.
# Ends with the line "N passed, N failed"; exits non-zero when the build or a test fails.
set -eo pipefail
cd "$(dirname "$0")/.."
mkdir -p bin
gcc -shared -fPIC -O2 -o bin/libkernel32.so stubs/win32/kernel32.c
dotnet build GalvoRo.sln -nologo -v q
cd bin
export MONO_IOMAP=all LD_LIBRARY_PATH="$PWD${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_PATH="$PWD"   # as the README start
set +e
xvfb-run -a mono xunit.console.exe Tests.dll -noappdomain -noshadow -parallel none | tee ../tests.log
rc=$?
set -e
line=$(grep -a "Tests  Total:" ../tests.log | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$line")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$line")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$line")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$line")
[ -n "$line" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
exit $rc
