#!/bin/bash
# Builds every part and runs all tests; starts the database they need (stubs/db.sh).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
bash stubs/db.sh start
dotnet build telleDor.sln -nologo -v:q
passed=0; failed=0; rc=0
for proj in $(dotnet sln telleDor.sln list | grep '/tests/'); do
  bash stubs/db.sh reset
  out=$(xvfb-run -a dotnet test "$proj" --no-build -nologo 2>&1) || rc=1
  echo "$out" | tail -n 15
  p=$(echo "$out" | grep -oP 'Passed:\s+\K[0-9]+' | tail -1); f=$(echo "$out" | grep -oP 'Failed:\s+\K[0-9]+' | tail -1)
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
done
echo "$passed passed, $failed failed"
exit $rc
