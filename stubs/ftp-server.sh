#!/bin/bash
# Local FTPS server for BraroNia's FTP calls (stand-in for the vendor's FTP server):
# Debian's vsftpd, implicit TLS on 127.0.0.1:990, passive ports 40000-40009,
# user/password and folders as modInternet.vb passes them. Idempotent; run as root.
set -e
D=/var/lib/braronia-ftp            # config, certificate, pid
ROOT=$D/root                       # FTP root ("/" seen by ftp_user)
PID=$D/vsftpd.pid

command -v vsftpd >/dev/null && command -v openssl >/dev/null && command -v update-ca-certificates >/dev/null ||
    { apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q vsftpd openssl ca-certificates; }
mkdir -p $D $ROOT/data/_software/FW $ROOT/data/_software/SW /var/run/vsftpd/empty

# certificate for 127.0.0.1 / localhost (DNS:127.0.0.1 too, for Mono)
. "$(dirname "$0")/cert.sh"
cert $D/ftp localhost IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost

# user and password as the code passes them
id ftp_user >/dev/null 2>&1 || useradd -M -d $ROOT -s /bin/sh ftp_user
echo "ftp_user:FTP_PASSWORD_PLACEHOLDER" | chpasswd
chown -R ftp_user $ROOT/data

cat > $D/vsftpd.conf <<CONF
listen=YES
listen_ipv6=NO
listen_address=127.0.0.1
listen_port=990
background=NO
anonymous_enable=NO
local_enable=YES
write_enable=YES
local_root=$ROOT
chroot_local_user=YES
allow_writeable_chroot=YES
pasv_enable=YES
pasv_min_port=40000
pasv_max_port=40009
ssl_enable=YES
implicit_ssl=YES
require_ssl_reuse=NO
strict_ssl_read_eof=NO
local_umask=022
force_local_logins_ssl=YES
force_local_data_ssl=YES
rsa_cert_file=$D/ftp.pem
rsa_private_key_file=$D/ftp.key
seccomp_sandbox=NO
isolate=NO
isolate_network=NO
pam_service_name=vsftpd
CONF

if [ -f $PID ] && kill -0 "$(cat $PID)" 2>/dev/null; then
    echo "vsftpd already running (pid $(cat $PID))"
else
    setsid vsftpd $D/vsftpd.conf </dev/null >$D/vsftpd.log 2>&1 &
    echo $! > $PID
    for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/990) 2>/dev/null && break; sleep 0.1; done
    kill -0 "$(cat $PID)" 2>/dev/null || { cat $D/vsftpd.log; rm $PID; echo "vsftpd failed to start"; exit 1; }
    echo "vsftpd started (pid $(cat $PID)) on 127.0.0.1:990, root $ROOT"
fi
echo "stop it with: kill \$(cat $PID) && rm $PID"
