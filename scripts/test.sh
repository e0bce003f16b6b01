#!/bin/bash
# Builds everything, starts MariaDB and the CUPS PDF queue, runs the tests under Xvfb and Mono,
# and ends with a line "N passed, N failed".
set -o pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
cd "$ROOT"
bash scripts/services.sh || exit 1
dotnet build MiteRio.sln -nologo -v q -clp:ErrorsOnly || exit 1
export LANG=ja_JP.UTF-8 MONO_IOMAP=all DOTNET_CLI_UI_LANGUAGE=en
xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test MiteRio.sln --no-build -nologo 2>&1 | tee /tmp/miterio-test.log
RC=$?
LINE=$(grep -E "(Passed|Failed)! +- Failed: +[0-9]+, Passed: +[0-9]+" /tmp/miterio-test.log | tail -1)
FAILED=$(echo "$LINE" | sed -E 's/.*Failed: +([0-9]+),.*/\1/')
PASSED=$(echo "$LINE" | sed -E 's/.*Passed: +([0-9]+),.*/\1/')
echo "${PASSED:-0} passed, ${FAILED:-0} failed"
[ -n "$LINE" ] && [ "$RC" = 0 ] && [ "${FAILED:-1}" = 0 ]
