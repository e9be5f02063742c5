#!/bin/bash
# Starts the stand-ins for the vendor's servers, on loopback only, from Debian packages (it installs
# nothing: mariadb-server, nginx-light, vsftpd, apache2-utils, openssl must be there):
# - MariaDB on 127.0.0.1:3306 with the databases, users and tables of gw.sql (recreated empty at each
#   start; no licence in them, so every licence check is refused);
# - nginx on 127.0.0.1:80 and :443: /GW_Update/ serves the zips in $GW_SERVERS_DIR/www/GW_Update
#   with the Basic credentials GWnetUpd sends, /downloads/ the placeholders of the vendor downloads,
#   and ifconfig.me tells each client its own address;
# - vsftpd on 127.0.0.1:21, user gwftp / gwftp, for an accounting's FTP copy;
# and maps the host names the code uses to 127.0.0.1 in /etc/hosts. Run again, it leaves running
# servers alone and only reloads the tables and nginx's settings.
set -euo pipefail
HERE="$(cd "$(dirname "$0")" && pwd)"
D="${GW_SERVERS_DIR:-/tmp/gw-servers}"
mkdir -p "$D"/www/GW_Update "$D"/www/downloads "$D"/ftp
viu() { [ -f "$1" ] && kill -0 "$(cat "$1")" 2>/dev/null; }

# Host names: the code's MySQL server, update server, download hosts and public-IP service, and an
# FTP name for tries.
grep -q "ifconfig.me" /etc/hosts || echo "127.0.0.1 db.example updates.example ftp.example www.calvanor.example www.descarregues.example www.software-vendor.example ifconfig.me" >> /etc/hosts

# MariaDB
if ! viu "$D/mysql.pid"; then
  [ -d "$D/mysql" ] || mariadb-install-db --no-defaults --user=root --datadir="$D/mysql" --auth-root-authentication-method=socket > "$D/mysql-install.log" 2>&1
  mariadbd --no-defaults --user=root --datadir="$D/mysql" --socket="$D/mysql.sock" --pid-file="$D/mysql.pid" \
    --bind-address=127.0.0.1 --port=3306 --sql-mode=NO_ENGINE_SUBSTITUTION --log-error="$D/mysql.err" >> "$D/mysql.out" 2>&1 &
  for i in $(seq 60); do mariadb-admin --socket="$D/mysql.sock" -uroot ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
mariadb --socket="$D/mysql.sock" -uroot < "$HERE/gw.sql"

# nginx: the update folder behind GWnetUpd's Basic credentials, the download placeholders, the public-IP
# echo, https for the hosts the code reaches over https (self-signed certificate, trusted for the whole
# machine: added to the system's CA list, which Debian's ca-certificates-mono hook copies into Mono's
# machine store, so every user's programs trust it).
for f in TeamGestSoft.exe NovetatsGW.pdf NovedadesGW.pdf mysql-connector-net.msi mysql-connector-net-9.0.0.msi CRRuntime_32bit_13_0_29.msi Framework.msi; do
  [ -f "$D/www/downloads/$f" ] || echo "Placeholder for the vendor's $f" > "$D/www/downloads/$f"
done
htpasswd -bc "$D/htpasswd" GWUser '<password>' 2>/dev/null
if ! openssl x509 -in "$D/cert.pem" -noout -ext subjectAltName 2>/dev/null | grep -q ifconfig.me; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=gw-servers" \
    -addext "subjectAltName=DNS:www.calvanor.example,DNS:updates.example,DNS:ifconfig.me" -keyout "$D/key.pem" -out "$D/cert.pem" 2>/dev/null
fi
if ! cmp -s "$D/cert.pem" /usr/local/share/ca-certificates/gw-servers.crt; then
  cp "$D/cert.pem" /usr/local/share/ca-certificates/gw-servers.crt
  update-ca-certificates >/dev/null 2>&1
fi
sed "s#@D@#$D#g" "$HERE/nginx.conf" > "$D/nginx.conf"
mkdir -p "$D/nginx"
if viu "$D/nginx.pid"; then nginx -p "$D/nginx" -c "$D/nginx.conf" -s reload; else nginx -p "$D/nginx" -c "$D/nginx.conf"; fi

# vsftpd with a local user whose home is the FTP folder.
id gwftp >/dev/null 2>&1 || useradd -d "$D/ftp" -s /bin/bash gwftp
echo "gwftp:gwftp" | chpasswd
chown gwftp "$D/ftp"
mkdir -p /var/run/vsftpd/empty
sed "s#@D@#$D#g" "$HERE/vsftpd.conf" > "$D/vsftpd.conf"
if ! viu "$D/vsftpd.pid"; then
  vsftpd "$D/vsftpd.conf" >> "$D/vsftpd.out" 2>&1 &
  echo $! > "$D/vsftpd.pid"
fi
for i in $(seq 20); do (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null && break; sleep 0.3; done
echo "servers: MariaDB 127.0.0.1:3306, http(s) 127.0.0.1:80/443, ftp 127.0.0.1:21 ($D)"
