#!/usr/bin/env bash
# Builds every part and runs all tests under Mono (under Xvfb when there is no display).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
bash stubs/pdf-printer.sh
passed=0; failed=0
for project in */tests/*.??proj; do
  dotnet build "$project" -nologo -v quiet
  dll="$(dirname "$project")/bin/Debug/net48/$(basename "${project%.*}").dll"
  cmd=(timeout 900 mono "$runner" "$dll" -parallel none -noshadow)
  if [ -z "${DISPLAY:-}" ]; then cmd=(xvfb-run -a -s "-screen 0 1280x1024x24" "${cmd[@]}"); fi
  out="$("${cmd[@]}" 2>&1)" || true
  echo "$out"
  summary="$(echo "$out" | grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" | tail -1)"
  [ -n "$summary" ] || { echo "no test summary for $project"; exit 1; }
  total=$(echo "$summary" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  bad=$(( $(echo "$summary" | sed -E 's/.*Errors: ([0-9]+), Failed: ([0-9]+).*/\1 + \2/') ))
  skipped=$(echo "$summary" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed + total - bad - skipped)); failed=$((failed + bad))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
