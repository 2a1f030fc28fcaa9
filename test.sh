#!/bin/bash
# Builds both projects and the tests, then runs the tests under Mono with Xvfb.
set -u
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj 2>&1 | grep -E " error |Build succeeded" | sort -u
[ "${PIPESTATUS[0]}" -eq 0 ] || { echo "build failed"; exit 1; }
export MONO_IOMAP=all
out=$(mktemp)
# The tests get an application-data folder of their own (Mono's is $XDG_CONFIG_HOME), prepared before
# each run as the program's first start prepares it: VaryPlot/ holding the options script template.
export XDG_CONFIG_HOME=$(mktemp -d)
trap 'rm -rf "$XDG_CONFIG_HOME"' EXIT
run() {
    rm -rf "$XDG_CONFIG_HOME/VaryPlot" && mkdir -p "$XDG_CONFIG_HOME/VaryPlot"
    cp 002_main/src/Templates/VaryPlotini.vps "$XDG_CONFIG_HOME/VaryPlot/"
    # One test at a time in the runner's own domain: the forms share one UI thread.
    xvfb-run -a -s "-screen 0 1280x1024x24" timeout -k 10 600 mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
        tests/bin/Debug/net48/Tests.dll -noshadow -parallel none -appdomains denied "$@" 2>&1 | grep -v -E "Pango-WARNING|GLib-WARNING|^$" | tee "$out"
}
run "$@"
# Mono may crash in form finalizers after the summary is printed: the summary decides. A run that
# stopped before it (Mono's X11 layer hangs now and then) is tried once more.
grep -q "Total: [0-9]*, Errors" "$out" || { echo "the runner stopped before its summary: once more"; run "$@"; }
sum=$(grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*" "$out" | tail -1)
rm -f "$out"
[ -n "$sum" ] || { echo "0 passed, 1 failed (the runner stopped before its summary)"; exit 1; }
set -- $(echo "$sum" | tr -dc '0-9 ')
echo "Tests: $(( $1 - $2 - $3 )) passed, $(( $2 + $3 )) failed"
[ "$1" -gt 0 ] && [ $(( $2 + $3 )) -eq 0 ]
