#!/usr/bin/env bash
# Builds if needed, makes the catalogue in run/, and starts the program from there.
# Needs a display: under no X server run it as  xvfb-run -a bash scripts/start.sh
set -euo pipefail
root="$(cd "$(dirname "$0")/.." && pwd)"
exe="$root/SOLVEVIK.View/bin/Debug/SOLVEVIKView.exe"
maker="$root/db/MakeDb/bin/Debug/MakeDb.exe"
[ -f "$exe" ] && [ -f "$maker" ] || dotnet build "$root/SOLVEVIK.sln" -nologo -v q
mkdir -p "$root/run"
[ -f "$root/run/SOLVEVIK_DB.db" ] || mono "$maker" "$root/db" "$root/run/SOLVEVIK_DB.db"
# The connection dialog's default option opens the catalogue in the program's own folder.
ln -sf "$root/run/SOLVEVIK_DB.db" "$(dirname "$exe")/SOLVEVIK_DB.db"
# The code's fixed catalogue folder C:\SOLVEVIK (ExecuteSelection) names this one file under Mono.
ln -sf SOLVEVIK_DB.db "$root/run/"'C:\SOLVEVIK\SOLVEVIK_DB.db'
# The code reads these as Windows sets them.
export USERDOMAIN="${USERDOMAIN:-$(hostname)}"
export UserName="${UserName:-$(id -un)}"
cd "$root/run"
exec mono "$exe" "$@"
