#!/bin/bash
# Starts on 127.0.0.1 the servers the program reaches by fixed host names, and points those
# names and ExportAcc's ODBC data sources at this machine:
#   FTP  (ProFTPD, login alvetra) for Backup online, Restore/Update Data, Send File and the FTP
#        Server form; files under $DIR/www.
#   HTTP (Python's http.server) serving $DIR/www, for http://www.appserver.example/Software_Updates/.
#   SMTP (aiosmtpd) for Announcement > Send; each message is a file under $DIR/mail/new.
# Debian packages: proftpd-core python3-aiosmtpd unixodbc libsqliteodbc openssl.
# Usage: start.sh [DIR]   (DIR defaults to /tmp/alvetra-servers)
set -e
DIR=${1:-/tmp/alvetra-servers}
HERE=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$DIR/www/Software_Updates" "$DIR/mail/new" "$DIR/mail/cur" "$DIR/mail/tmp"
chown -R nobody:nogroup "$DIR/www"
grep -q " appserver.example" /etc/hosts ||
  echo "127.0.0.1 appserver.example www.appserver.example updates.example www.updates.example mail.mailer.example" >> /etc/hosts
echo "alvetra:$(openssl passwd -6 '<FTP_PASSWORD>'):65534:65534::$DIR/www:/bin/false" > "$DIR/ftpd.passwd"
chmod 600 "$DIR/ftpd.passwd"
sed "s#@DIR@#$DIR#g" "$HERE/proftpd.conf" > "$DIR/proftpd.conf"
proftpd -c "$DIR/proftpd.conf"
cd "$DIR/www"
nohup /usr/bin/python3 -m http.server 80 --bind 127.0.0.1 > "$DIR/http.log" 2>&1 &
nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox "$DIR/mail" > "$DIR/smtp.log" 2>&1 &
odbcinst -i -s -l -f "$HERE/odbc.ini"
