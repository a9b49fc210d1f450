#!/usr/bin/env bash
# Starts the program (image files given here are listed at start); under xvfb-run where no display is set.
files=()
for f in "$@"; do files+=("$(realpath -m "$f")"); done
cd "$(dirname "$0")/../src/bin/Debug/net48" || exit 1
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono part.exe "${files[@]}"; fi
exec xvfb-run -a -s "-screen 0 1280x900x24" mono part.exe "${files[@]}"
