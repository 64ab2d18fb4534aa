#!/bin/bash
# Local HTTPS server for BraroNia's update (stand-in for the vendor's update server):
# Debian's nginx on 127.0.0.1:443 with a self-signed certificate that Mono trusts, serving
# dynamic/software/SW/version.xml (stubs/update/version.xml) and the packages
# EXE_BraroNia_FG320.zip and setup_BraroNia_FG320.zip, zipped here with the code's ZIP password
# from the freshly built BraroNia.exe (there is no installer here: the setup package holds the same
# build under the setup file's name). The host names the code asks for resolve to 127.0.0.1
# through /etc/hosts. Idempotent; run as root after the build.
set -e
cd "$(dirname "$0")/.."
D=/var/lib/braronia-update           # config, certificate, pid
WWW=$D/www/dynamic/software          # served as https://<host>/dynamic/software/
HOSTS="www.vendor-site.example downloads.example www.google.cz www.vendor-updates.example"
EXE=BraroNia/src/bin/Debug/net48/BraroNia.exe

command -v nginx >/dev/null && command -v zip >/dev/null && command -v update-ca-certificates >/dev/null ||
    { apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q nginx zip openssl ca-certificates; }
[ -f $EXE ] || dotnet build BraroNia/src/BraroNia.vbproj
mkdir -p $D $WWW/SW

# host names -> 127.0.0.1
grep -q "vendor-site.example" /etc/hosts || echo "127.0.0.1 $HOSTS" >> /etc/hosts

# certificate for the host names
. stubs/cert.sh
cert $D/www www.vendor-site.example "$(echo DNS:${HOSTS// /,DNS:})"

# files: version.xml and the packages (ZipCrypto with the code's password, which DotNetZip reads)
cp stubs/update/version.xml $WWW/SW/version.xml
T=$(mktemp -d)
cp $EXE $T/EXE_BraroNia_FG320.exe && cp $EXE $T/setup_BraroNia_FG320.exe
rm -f $WWW/*.zip
(cd $T && zip -q -P ZIP_PASSWORD_PLACEHOLDER $WWW/EXE_BraroNia_FG320.zip EXE_BraroNia_FG320.exe &&
    zip -q -P ZIP_PASSWORD_PLACEHOLDER $WWW/setup_BraroNia_FG320.zip setup_BraroNia_FG320.exe)
rm -r $T

cat > $D/nginx.conf <<CONF
daemon on;
pid $D/nginx.pid;
error_log $D/error.log;
events {}
http {
    access_log $D/access.log;
    server {
        listen 127.0.0.1:443 ssl;
        server_name $HOSTS;
        ssl_certificate $D/www.pem;
        ssl_certificate_key $D/www.key;
        root $D/www;
    }
}
CONF

if [ -f $D/nginx.pid ] && kill -0 "$(cat $D/nginx.pid)" 2>/dev/null; then
    echo "nginx already running (pid $(cat $D/nginx.pid))"
else
    nginx -c $D/nginx.conf
    echo "nginx started (pid $(cat $D/nginx.pid)) on 127.0.0.1:443, root $D/www"
fi
echo "stop it with: kill \$(cat $D/nginx.pid)"
