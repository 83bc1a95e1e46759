#!/bin/bash
# Builds the solution and runs every test under Mono and Xvfb; ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build Intrastat2023.sln || exit 1
export MONO_IOMAP=all
for prova in 1 2; do
    risultati=$(mktemp -d)
    timeout 900 xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/Intrastat2023.Tests/Intrastat2023.Tests.vbproj \
        --no-build --blame-hang-timeout 5m --logger "trx;LogFileName=risultati.trx" --results-directory "$risultati"
    esito=$?
    trx=$(find "$risultati" -name "*.trx" | head -1)
    # A run that hung while Mono's test host started under Xvfb wrote no results: it is tried once more.
    [ -n "$trx" ] && break
done
passati=0; falliti=0
if [ -n "$trx" ]; then
    passati=$(grep -o 'passed="[0-9]*"' "$trx" | head -1 | grep -o '[0-9]*')
    falliti=$(grep -o 'failed="[0-9]*"' "$trx" | head -1 | grep -o '[0-9]*')
fi
echo "${passati:-0} passed, ${falliti:-0} failed"
[ "$esito" -eq 0 ] && [ "${passati:-0}" -gt 0 ]
