#!/usr/bin/env bash
# Builds the programs and runs every test project under Xvfb, through the Windows stand-in,
# each with a fresh HOME of its own (Mono reads My Pictures and the registry from HOME at start).
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-devel xvfb
fi
for project in tests/*/*.*proj; do
  dotnet build "$project"
done
# One X server for all runs: xvfb-run started right after another may hand out a display that is not ready yet.
xvfb-run -a bash -ec 'for project in tests/*/*.*proj; do
  HOME=$(mktemp -d) stubs/windows.sh dotnet test "$project" --no-build
done'
