#!/usr/bin/env bash
# Builds everything into build/, installs the shared data and runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Solution.slnx -nologo -v q
bash install-shared-data.sh
# The runner sits beside the program, so Application.StartupPath is build/ as for the program.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/* build/
set +e
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1400x900x24" mono build/xunit.console.exe build/Tests.dll -noshadow -parallel none | tee build/test-output.txt
rc=${PIPESTATUS[0]}
set -e
total=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' build/test-output.txt | tail -1)
read -r t e f <<<"${total:-0 1 0}"
echo "$((t - f - e)) passed, $((f + e)) failed"
exit $rc
