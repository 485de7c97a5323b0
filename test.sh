#!/usr/bin/env bash
# Builds everything into build/, installs the shared data and runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Solution.slnx -nologo -v q
bash install-shared-data.sh
# The runner sits beside the program, so Application.StartupPath is build/ as for the program.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/* build/
# One process per test class: Mono's Windows Forms keeps each window on the thread that made it,
# and a class's tests keep to one thread.
# The tests start from fresh user settings and an empty recent-books list.
rm -rf ~/.local/share/"Mono development team"/Tests_* /usr/share/Syranor/Webbookbinder/WBBMRUFiles.ini
set +e
rc=0
: > build/test-output.txt
for class in $(sed -n 's/^Public Class \(.*Tests\)$/\1/p' tests/*.vb); do
  MONO_IOMAP=all timeout 900 xvfb-run -a -s "-screen 0 1400x900x24" mono build/xunit.console.exe build/Tests.dll -noshadow -parallel none -class "Tests.$class" | tee -a build/test-output.txt
  [ "${PIPESTATUS[0]}" = 0 ] || rc=1
done
set -e
t=0; f=0
while read -r a b c; do t=$((t + a)); f=$((f + b + c)); done < <(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' build/test-output.txt)
[ "$t" -gt 0 ] || rc=1
echo "$((t - f)) passed, $f failed"
exit $rc
