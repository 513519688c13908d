#!/usr/bin/env bash
# Builds everything (program, stand-ins, tests) and runs the tests under Mono with the
# stand-ins of stubs/ (see README.md). A fresh drive folder and printer tray for every run.
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/build.sh
dotnet build tests -v q -nologo -clp:ErrorsOnly
packages=$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: *//')
console=$(ls "$packages"/nunit.consolerunner/*/tools/nunit3-console.exe | tail -1)
work=$(mktemp -d)
export WINDRIVE_ROOT="$work/drive" CUPS_PDF_DIR="$work/pdf" HOME="$work/home"
mkdir -p "$HOME"
. stubs/env.sh
status=0
with_stubs mono "$console" tests/bin/Debug/net48/WindowsApplication1.Tests.dll --inprocess \
    --result="$work/result.xml" --noheader "$@" || status=$?
# The closing line in the plain form: N passed, N failed.
if [ -f "$work/result.xml" ]; then
    sed -n 's/.*<test-run [^>]*passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p' "$work/result.xml" | head -1
fi
exit $status
