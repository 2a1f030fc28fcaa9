#!/bin/bash
# Builds both projects and the tests, then runs the tests under Mono with Xvfb.
set -u
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj 2>&1 | grep -E "error|Build succeeded|Error" | sort -u
[ "${PIPESTATUS[0]}" -eq 0 ] || { echo "build failed"; exit 1; }
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
    tests/bin/Debug/net48/Tests.dll -noshadow 2>&1 | tee /tmp/xunit.out
rc=${PIPESTATUS[0]}
sum=$(grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*" /tmp/xunit.out | tail -1)
if [ -n "$sum" ]; then
    set -- $(echo "$sum" | tr -dc '0-9 ')
    echo "Tests: $(( $1 - $2 - $3 )) passed, $(( $2 + $3 )) failed"
fi
exit $rc
