#!/usr/bin/env bash
# Builds the solution and runs every test project under Mono (net48) and Xvfb.
# Prints the totals as "P passed, F failed" on a line of its own and keeps dotnet's exit code.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
log=$(mktemp)
xvfb-run -a dotnet test Enterprise.sln "$@" 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
sed -nE 's/.*Failed:[[:space:]]*([0-9]+), Passed:[[:space:]]*([0-9]+).*/\1 \2/p' "$log" |
  awk '{f+=$1; p+=$2} END {printf "%d passed, %d failed\n", p, f}'
rm -f "$log"
exit $rc
