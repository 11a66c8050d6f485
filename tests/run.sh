#!/usr/bin/env bash
# Builds and runs the tests (NUnit, under Mono and Xvfb) and ends with "N passed, N failed".
# --inprocess: under Mono the link to a separate test agent was seen to break as the run ended.
set -e
cd "$(dirname "$0")/.."
bash setup.sh
dotnet build tests/Tests.vbproj -v q -nologo
export LANG=es_NI.UTF-8 MONO_IOMAP=all
runner=$(ls ~/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
set +e
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/Tests.dll --noheader --inprocess --workers=0 --work=tests/bin "$@" | tee tests/bin/run.log
set -e
passed=$(grep -o 'Passed: [0-9]*' tests/bin/run.log | head -1 | grep -o '[0-9]*')
failed=$(grep -o 'Failed: [0-9]*' tests/bin/run.log | head -1 | grep -o '[0-9]*')
echo "${passed:-0} passed, ${failed:-1} failed"
[ "${failed:-1}" = 0 ] && [ "${passed:-0}" != 0 ]
