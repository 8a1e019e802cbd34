#!/usr/bin/env bash
# Builds norralor and runs it with Mono in run/, where the folder "c:" stands for drive C:.
# While it runs, the gallery stand-in (stubs/gallery) is served on 127.0.0.1:8000.
# ./start.sh opens Form6; ./start.sh Form7 opens Form7.
set -eu
cd "$(dirname "$0")"
dotnet build src/norralor.vbproj -c Release -nologo -v q
mkdir -p "run/c:"
[ -f "run/c:/dthai97.mdb" ] || sqlite3 "run/c:/dthai97.mdb" < src/dthai97.sql
python3 -m http.server 8000 --bind 127.0.0.1 --directory stubs/gallery >/dev/null 2>&1 &
gallery=$!
trap 'kill $gallery' EXIT
cd run
mono ../src/bin/Release/net48/norralor.exe "$@"
