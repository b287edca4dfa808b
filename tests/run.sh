#!/usr/bin/env bash
# Builds the program and its tests, starts the stand-ins, and runs the tests under Mono and Xvfb
# from the test output folder (the program keeps its settings beside itself, as it does there).
set -u
cd "$(dirname "$0")/.."
bash stubs/start.sh || exit 1
dotnet build tests/ShindansyoJibai.Tests.vbproj -v q -nologo || exit 1
cd tests/bin/Debug/net48
export LANG=ja_JP.UTF-8 MONO_IOMAP=all http_proxy=http://127.0.0.1:18081 no_proxy=127.0.0.1,localhost
rm -f results.xml
xvfb-run -a mono xunit.console.exe ShindansyoJibai.Tests.dll -noappdomain -xml results.xml
# Mono's drawing library may crash while the process ends, after the results are written:
# the results file decides.
summary=$(sed -n 's/.*<assembly [^>]*passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p' results.xml 2>/dev/null)
echo "$summary"
case "$summary" in *" passed, 0 failed") exit 0 ;; *) exit 1 ;; esac
