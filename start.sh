#!/usr/bin/env bash
# Builds JALRORIA and the SQL Server stand-in, starts the stand-in on a free port over the database
# db/jalroria.db (made from db/schema.sql the first time) and Debian's vsftpd on a free port over
# db/ftp, points the program's settings at both, and starts the program under Mono (under xvfb-run
# where there is no display).
set -u
cd "$(dirname "$0")"
dotnet build stubs/SqlServer -nologo -v q || exit 1
dotnet build src -nologo -v q || exit 1
log=$(mktemp)
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 0 db/jalroria.db db/schema.sql > "$log" 2>&1 &
server=$!
. scripts/vsftpd.sh
start_ftp "$PWD/db/ftp"
trap 'kill $server $FTP_PID 2>/dev/null; rm -f "$log"' EXIT
for _ in $(seq 100); do grep -q listening "$log" && break; sleep 0.1; done
port=$(grep -o ',[0-9]*' "$log" | tr -d ,)
exe=src/bin/Debug/net48/JALRORIA.exe
sed -i -e "s/Data Source=127\.0\.0\.1,[0-9]*/Data Source=127.0.0.1,$port/" -e "s|<value>127\.0\.0\.1[:0-9]*/attachments</value>|<value>127.0.0.1:$FTP_PORT/attachments</value>|" \
  -e "s|<value>[^<]*/ftp/</value>|<value>$PWD/db/ftp/</value>|" "$exe.config"
export MONO_IOMAP=all
# The program is written for Taiwan's culture: dates such as 2026/03/01 are read in its short format.
export LANG=zh_TW.UTF-8
if [ -z "${DISPLAY:-}" ]; then xvfb-run -a -s "-screen 0 1920x1080x24" mono "$exe"; else mono "$exe"; fi
