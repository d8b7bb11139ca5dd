#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, starts the SQL Server stand-in on a free port with
# a new database from db/schema.sql, then runs the tests under Mono and Xvfb.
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
export JALRORIA_FTP_ROOT="$work/ftp"
mkdir -p "$JALRORIA_FTP_ROOT/attachments" && chmod 755 "$work" "$JALRORIA_FTP_ROOT" && chown ftp "$JALRORIA_FTP_ROOT/attachments"
free_port() { local p; while :; do p=$((20000 + RANDOM % 40000)); (exec 3<>"/dev/tcp/127.0.0.1/$p") 2>/dev/null || { echo $p; return; }; done; }
export JALRORIA_FTP_PORT=$(free_port)
pasv=$(free_port)
cat > "$work/vsftpd.conf" <<CONF
listen=YES
listen_address=127.0.0.1
listen_port=$JALRORIA_FTP_PORT
background=NO
anonymous_enable=YES
no_anon_password=YES
anon_root=$JALRORIA_FTP_ROOT
write_enable=YES
anon_upload_enable=YES
anon_other_write_enable=YES
local_enable=NO
pasv_address=127.0.0.1
pasv_min_port=$pasv
pasv_max_port=$((pasv + 5))
seccomp_sandbox=NO
secure_chroot_dir=/var/run/vsftpd/empty
CONF
mkdir -p /var/run/vsftpd/empty
/usr/sbin/vsftpd "$work/vsftpd.conf" > "$work/ftp.log" 2>&1 &
ftp=$!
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
