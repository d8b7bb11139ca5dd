# Sourced by tests/run.sh and start.sh: starts Debian's vsftpd on 127.0.0.1 at a free port, serving
# the folder $1 to anonymous users, who may write and delete in its attachments/ folder.
# Sets FTP_PORT and FTP_PID. Needs root.
free_port() { local p; while :; do p=$((20000 + RANDOM % 40000)); (exec 3<>"/dev/tcp/127.0.0.1/$p") 2>/dev/null || { echo $p; return; }; done; }
start_ftp() {
  local root=$1 conf pasv
  mkdir -p "$root/attachments" && chmod 755 "$root" && chown ftp "$root/attachments"
  FTP_PORT=$(free_port)
  pasv=$(free_port)
  conf=$(mktemp)
  cat > "$conf" <<CONF
listen=YES
listen_address=127.0.0.1
listen_port=$FTP_PORT
background=NO
anonymous_enable=YES
no_anon_password=YES
anon_root=$root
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
  /usr/sbin/vsftpd "$conf" > /dev/null 2>&1 &
  FTP_PID=$!
}
