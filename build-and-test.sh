#!/bin/bash
# Builds every part and runs all tests; starts the database they need (stubs/db.sh).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
bash stubs/db.sh start
# One X server for all tests (a fresh xvfb-run per project now and then ran the tests before the display answered).
n=90; while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 & xvfb=$!
trap 'kill $xvfb' EXIT
export DISPLAY=:$n
for i in $(seq 100); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.1; done
dotnet build telleDor.sln -nologo -v:q
passed=0; failed=0; rc=0
for proj in $(dotnet sln telleDor.sln list | grep '/tests/'); do
  bash stubs/db.sh reset
  out=$(dotnet test "$proj" --no-build -nologo 2>&1) || rc=1
  echo "$out" | grep -E -A3 "^\s+Failed |Error Message" | head -n 40 || true
  echo "$out" | tail -n 2
  p=$(echo "$out" | grep -oP 'Passed:\s+\K[0-9]+' | tail -1); f=$(echo "$out" | grep -oP 'Failed:\s+\K[0-9]+' | tail -1)
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
done
echo "$passed passed, $failed failed"
exit $rc
