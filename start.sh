#!/usr/bin/env bash
# Builds and starts the Annotation program (003) under Mono; under Xvfb when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build 003_Annotation/src/Annotation.vbproj -nologo -v quiet
export MONO_IOMAP=all
cmd=(mono 003_Annotation/src/bin/Debug/net48/Annotation.exe "$@")
if [ -z "${DISPLAY:-}" ]; then cmd=(xvfb-run -a -s "-screen 0 1280x1024x24" "${cmd[@]}"); fi
exec "${cmd[@]}"
