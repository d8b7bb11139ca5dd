#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, starts the SQL Server stand-in on a free port with
# a new database from db/schema.sql and vsftpd on a free port, then runs the tests under Mono and Xvfb.
set -u
cd "$(dirname "$0")/.."
dotnet build stubs/SqlServer -nologo -v q || exit 1
dotnet build tests/JALRORIA.Tests -nologo -v q || exit 1
work=$(mktemp -d)
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 0 "$work/jalroria.db" db/schema.sql > "$work/sql.log" 2>&1 &
server=$!
for _ in $(seq 100); do grep -q listening "$work/sql.log" && break; sleep 0.1; done
export JALRORIA_SQL_PORT=$(grep -o ',[0-9]*' "$work/sql.log" | tr -d ,)
[ -n "$JALRORIA_SQL_PORT" ] || { cat "$work/sql.log"; echo "0 passed, 1 failed"; exit 1; }
# Debian's vsftpd on a free port: anonymous users may write and delete in attachments/.
. scripts/vsftpd.sh
export JALRORIA_FTP_ROOT="$work/ftp"
chmod 755 "$work"
start_ftp "$JALRORIA_FTP_ROOT"
export JALRORIA_FTP_PORT=$FTP_PORT
ftp=$FTP_PID
trap 'kill $server $ftp 2>/dev/null; rm -rf "$work"' EXIT
export MONO_IOMAP=all
# The program is written for Taiwan's culture: dates such as 2026/03/01 are read in its short format.
export LANG=zh_TW.UTF-8
packages=$(dotnet nuget locals global-packages -l | sed "s/^global-packages: *//")
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
out=tests/JALRORIA.Tests/bin/Debug/net48
rm -f "$out/results.xml"
xvfb-run -a -s "-screen 0 1920x1080x24" mono "$runner" "$out/JALRORIA.Tests.dll" -noshadow -noappdomain -xml "$out/results.xml" "$@"; rc=$?
if [ -f "$out/results.xml" ]; then
  count() { grep -o "$1=\"[0-9]*\"" "$out/results.xml" | head -1 | grep -o '[0-9]*'; }
  echo "$(( $(count total) - $(count failed) - $(count skipped) )) passed, $(( $(count failed) + $(count errors) )) failed"
else
  echo "0 passed, 1 failed"; rc=1
fi
exit $rc
