#!/bin/bash
# Starts the program: MariaDB (database made and filled the first time) and the CUPS PDF queue,
# then MiteRio.exe under Mono on the current X display, or on Xvfb when there is none.
# Arguments are handed to the program (direct-print mode: any two, then 即伝 and its data).
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
bash "$ROOT/scripts/services.sh" || exit 1
EXE="$ROOT/src/bin/Debug/net48/MiteRio.exe"
dotnet build "$ROOT/src/MiteRio.vbproj" -nologo -v q -clp:ErrorsOnly || exit 1
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then
    exec mono "$EXE" "$@"
else
    exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$EXE" "$@"
fi
