#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono in a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build SOLVEVIK.sln -nologo -v q
LD_LIBRARY_PATH="$PWD/tests/SOLVEVIK.Tests/bin/Debug${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" \
    xvfb-run -a dotnet test SOLVEVIK.sln --no-build -nologo
