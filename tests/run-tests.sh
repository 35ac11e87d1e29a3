#!/bin/sh
# Builds the program and the tests, runs them under Mono on Xvfb, and prints "N passed, N failed".
here=$(cd "$(dirname "$0")" && pwd)
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# TEST_OUT=<folder> builds into a folder of its own (for runs side by side).
out="${TEST_OUT:-$here}"; mkdir -p "$out"
extra=""; [ -n "$TEST_OUT" ] && extra="-p:IntermediateOutputPath=$TEST_OUT/obj/"
dotnet build "$here/EstimatingLite.Tests.vbproj" -o "$out/bin" $extra > "$out/build.log" 2>&1 || { grep -E "error" "$out/build.log" | sort -u | head -50; echo "0 passed, 1 failed"; exit 1; }
# Each run gets its own home, so the registry values the tests write stay out of the user's.
export HOME="$(mktemp -d)" MONO_IOMAP=all
cd "$out/bin"
timeout 1500 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" "$out/bin/EstimatingLite.Tests.dll" -noshadow -parallel none "$@" > "$out/bin/xunit.log" 2>&1
rc=$?
cat "$out/bin/xunit.log"
line=$(grep -E "Total: [0-9]+" "$out/bin/xunit.log" | tail -1)
[ -n "$line" ] || { echo "0 passed, 1 failed"; exit 1; }
total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$line" | sed -nE 's/.*Failed: ([0-9]+).*/\1/p'); failed=${failed:-0}
errors=$(echo "$line" | sed -nE 's/.*Errors: ([0-9]+).*/\1/p'); errors=${errors:-0}
echo "$((total - failed - errors)) passed, $((failed + errors)) failed"
exit $rc
