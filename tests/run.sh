#!/bin/bash
# Builds the whole solution and runs every test under Mono inside a virtual display.
set -o pipefail
cd "$(dirname "$0")/.."
dotnet build MiviTor.slnx -nologo -v q || exit 1
export MONO_IOMAP=all LC_ALL=C.UTF-8
out=$(mktemp)
xvfb-run -a -s "-screen 0 1280x1024x24" mono tests/bin/xunit.console.exe tests/bin/Tests.dll -noshadow -parallel none "$@" | tee $out
rc=$?
grep -ao "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*" $out | awk -F'[:,] *' '{print $2-$4-$6 " passed, " $4+$6 " failed"}'
exit $rc
