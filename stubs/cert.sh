# Self-signed certificate for a local stand-in server, trusted by the system CA store and by Mono
# (Mono matches the host name only against DNS names). Sourced by the server scripts.
# Usage: cert <file path without .pem/.key> <CN> <subjectAltName>
cert() {
    [ -f $1.pem ] && return
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=$2 -addext "subjectAltName=$3" -keyout $1.key -out $1.pem 2>/dev/null
    cp $1.pem /usr/local/share/ca-certificates/braronia-$(basename $1).crt
    update-ca-certificates >/dev/null 2>&1
    if command -v cert-sync >/dev/null; then cert-sync --quiet /etc/ssl/certs/ca-certificates.crt; fi
}
