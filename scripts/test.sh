#!/usr/bin/env bash
# Builds the page, starts it on a freshly seeded database, runs the tests, and stops the web host after.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/src/App.vbproj" -nologo -v q
"$root/scripts/start.sh" --fresh
trap '"$root/scripts/stop.sh"' EXIT
dotnet test "$root/tests/Tests.vbproj" -nologo
