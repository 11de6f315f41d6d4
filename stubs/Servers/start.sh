#!/bin/bash
# Starts on 127.0.0.1 the servers the program reaches by fixed host names, and points those
# names (hosts file) and ExportAcc's ODBC data sources (odbc.ini) at this machine:
#   FTP  (stubs/FtpServer, login alvetra) for Backup online, Restore/Update Data, Send File and
#        the FTP Server form; its folder is DIR/www.
#   HTTP (Python's http.server) serving DIR/www, e.g. http://www.appserver.example/Software_Updates/,
#        and answering from files the program's calls to the website: /UpdateSuppliers, /UpdateStock
#        and /UpdateSales (Update Data; BWorkerUpdate asks the stock only) and /ip (External Ip
#        Address, My.Settings.ExternalIpAddressUrl).
#   SMTP (aiosmtpd) for Announcement > Send; each message is a file in DIR/mail/new.
# Debian packages: python3-aiosmtpd unixodbc libsqliteodbc (and mono, dotnet for stubs/FtpServer).
# Usage: start.sh [DIR]   (DIR defaults to /tmp/alvetra-servers)
set -e
DIR=${1:-/tmp/alvetra-servers}
HERE=$(cd "$(dirname "$0")" && pwd)
FTP=$HERE/../FtpServer/bin/Debug/net48/FtpServer.exe
mkdir -p "$DIR/www/Software_Updates/Alvetra/other" "$DIR/mail/new" "$DIR/mail/cur" "$DIR/mail/tmp"
touch "$DIR/www/UpdateSuppliers" "$DIR/www/UpdateStock" "$DIR/www/UpdateSales"
echo 127.0.0.1 > "$DIR/www/ip"
grep -q " appserver.example" /etc/hosts ||
  echo "127.0.0.1 appserver.example www.appserver.example updates.example mail.mailer.example" >> /etc/hosts
odbcinst -i -s -l -f "$HERE/odbc.ini"
[ -f "$FTP" ] || dotnet build -nologo -v q "$HERE/../FtpServer/FtpServer.vbproj" > /dev/null
nohup mono "$FTP" "$DIR/www" alvetra '<FTP_PASSWORD>' > "$DIR/ftp.log" 2>&1 &
cd "$DIR/www"
nohup /usr/bin/python3 -m http.server 80 --bind 127.0.0.1 > "$DIR/http.log" 2>&1 &
nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox "$DIR/mail" > "$DIR/smtp.log" 2>&1 &
sleep 1
