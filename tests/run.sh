#!/usr/bin/env bash
# Builds the whole solution, then runs every test project the solution lists under Mono on a virtual X display.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
# Mono creates an X input-method context for each window; with a UI thread per page that races in Xlib and crashes
export MONO_WINFORMS_XIM_STYLE=disabled
# one virtual X display for the whole run
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -n $((100 + RANDOM % 800)) -s "-screen 0 1280x1024x24" bash tests/run.sh "$@"; fi
dotnet build pritevia.sln -nologo -clp:ErrorsOnly
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
dlls=()
for p in $(dotnet sln pritevia.sln list | grep -E '^tests[/\\].*\.Tests\.vbproj$' | tr '\\' '/'); do
  dlls+=("$(dirname "$p")"/bin/Debug/net48/*.Tests.dll)
done
# each test assembly in a process of its own, so that no two share Windows Forms' state
rc=0; : > /tmp/pritevia-tests.log
for d in "${dlls[@]}"; do
  r=0; timeout -k 30 900 mono "$runner" "$d" -noappdomain -parallel none > /tmp/pritevia-test.log 2>&1 || r=$?
  # a process that could not reach the X server ran nothing of its own: run it once more
  if grep -q "Could not open display" /tmp/pritevia-test.log; then sleep 2; r=0; timeout -k 30 900 mono "$runner" "$d" -noappdomain -parallel none > /tmp/pritevia-test.log 2>&1 || r=$?; fi
  cat /tmp/pritevia-test.log | tee -a /tmp/pritevia-tests.log
  [ "$r" -eq 0 ] || { echo "tests: $d ended with exit code $r"; rc=1; }
done
awk '/Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+/ && !/GRAND TOTAL/ {
  gsub(/,/, ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t += $(i+1); if ($i == "Errors:") e += $(i+1); if ($i == "Failed:") f += $(i+1); if ($i == "Skipped:") s += $(i+1) } }
  END { printf "%d passed, %d failed, %d skipped\n", t - f - s - e, f + e, s }' /tmp/pritevia-tests.log
exit "$rc"
