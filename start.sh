#!/usr/bin/env bash
# Builds and starts the Annotation program (003) under Mono, or with "002" first the control-based
# program, with "001" first the DLL-based one, with the files named after it; under Xvfb when there is
# no display.
set -euo pipefail
cd "$(dirname "$0")"
project=003_Annotation/src/Annotation.vbproj
case "${1:-}" in
  002) project=002_Annotation/src/Annotation002.csproj; shift ;;
  001) project=001_Annotation/src/Annotation001.csproj; shift ;;
esac
dotnet build "$project" -nologo -v quiet
program="$(dirname "$project")/bin/Debug/net48/$(basename "${project%.*}").exe"
export MONO_IOMAP=all
cmd=(mono "$program")
for file in "$@"; do cmd+=("$(realpath "$file")"); done
if [ -z "${DISPLAY:-}" ]; then cmd=(xvfb-run -a -s "-screen 0 1280x1024x24" "${cmd[@]}"); fi
exec "${cmd[@]}"
