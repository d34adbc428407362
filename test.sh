#!/usr/bin/env bash
# Builds every project, then runs all tests under Mono (an X display is needed for the forms:
# Xvfb stands in where there is none).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Caditor.slnx -nologo -v q
export MONO_IOMAP=all
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48"
status=0
for t in Dena Synolor Caditor; do
  out="tests/$t.Tests/bin/Debug"
  # The runner sits beside the tests, so Application.StartupPath is the folder Caditor.exe was copied to.
  cp "$runner"/xunit.* "$out"/
  if [ -n "${DISPLAY:-}" ]; then
    (cd "$out" && mono xunit.console.exe "$t.Tests.dll" -noshadow -parallel none) || status=1
  else
    (cd "$out" && xvfb-run -a -s "-screen 0 1024x768x24" mono xunit.console.exe "$t.Tests.dll" -noshadow -parallel none) || status=1
  fi
done
exit $status
