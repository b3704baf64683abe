#!/usr/bin/env bash
# Starts the SQL Server stand-in (127.0.0.1,14333, database file beside the program) and then the
# program under Xvfb; stops the stand-in when the program ends. Arguments go to the program, e.g.
#   ./run.sh                      standalone: the program's own Logon (RunStandAlone=Y)
#   ./run.sh Mode4x4 1 1 1 0      as the host launches it (set RunStandAlone to N in privivo.exe.config)
# DISPLAY set: the program shows there; otherwise xvfb-run starts a 1400x900 screen.
set -euo pipefail
cd "$(dirname "$0")"
[ -f src/bin/Debug/net48/RenlaRex.exe ] || dotnet build src/RenlaRex.vbproj
[ -f stubs/SqlServer/bin/Debug/net48/SqlServer.exe ] || dotnet build stubs/SqlServer/SqlServer.vbproj
out=src/bin/Debug/net48
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 14333 "$out/privivo.db" src/Database &
db=$!
trap 'kill $db 2>/dev/null' EXIT
for _ in $(seq 50); do (echo >/dev/tcp/127.0.0.1/14333) 2>/dev/null && break; sleep 0.2; done
cd "$out"
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all mono RenlaRex.exe "$@"
else
  MONO_IOMAP=all xvfb-run -a -s "-screen 0 1400x900x24" mono RenlaRex.exe "$@"
fi
