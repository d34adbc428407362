#!/usr/bin/env bash
# Builds every project, then runs all tests under Mono (an X display is needed for the forms:
# Xvfb stands in where there is none).
set -uo pipefail
cd "$(dirname "$0")"
dotnet build Caditor.slnx -nologo -v q || exit 1
export MONO_IOMAP=all
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48"
status=0
passed=0 failed=0
for t in Dena Synolor Caditor; do
  out="tests/$t.Tests/bin/Debug"
  # The runner sits beside the tests, so Application.StartupPath is the folder Caditor.exe was copied to.
  cp "$runner"/xunit.* "$out"/ || exit 1
  if [ -n "${DISPLAY:-}" ]; then
    xvfb=""
  else
    xvfb="xvfb-run -a -s '-screen 0 1024x768x24'"
  fi
  # A dialog left open would hang the run: a project gets at most ten minutes.
  (cd "$out" && eval timeout 600 $xvfb mono xunit.console.exe "$t.Tests.dll" -noshadow -parallel none) | tee "$out/run.log" || status=1
  p=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out/run.log")
  set -- ${p:-0 1 0 0}
  passed=$((passed + $1 - $2 - $3 - $4)) failed=$((failed + $2 + $3))
done
echo "$passed passed, $failed failed"
exit $status
