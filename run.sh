#!/usr/bin/env bash
# Start command: builds if needed, starts the SQL Server stand-in on 127.0.0.1:14330 with the data
# folder ./data (a new folder gets its databases from db/*.sql and then Scripts/*.sql), runs the
# program with Mono, and stops the stand-in when the program ends.
set -euo pipefail
cd "$(dirname "$0")"
exe=TalroTia/bin/Debug/net48/TalroTia.exe
server=stubs/SqlServer/bin/Debug/net48/SqlServer.exe
if [ ! -f "$exe" ] || [ ! -f "$server" ] || [ -n "$(find TalroTia TalroTia.DAL TalroTia.Objects TalroTia.Interfaces stubs db Scripts -newer "$exe" -type f \( -name '*.vb' -o -name '*.sql' -o -name '*.resx' -o -name '*.vbproj' \) -not -path '*/obj/*' -print -quit)" ]; then
  dotnet build TalroTia.sln
fi
scripts=()
if [ ! -d data ]; then
  mkdir -p data
  scripts=(db/*.sql Scripts/*.sql)
fi
mono "$server" 14330 data "${scripts[@]}" &
pid=$!
trap 'kill $pid 2>/dev/null' EXIT
for i in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null && break; sleep 0.2; done
cd "$(dirname "$exe")"
MONO_IOMAP=all mono TalroTia.exe
