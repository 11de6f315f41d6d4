#!/bin/bash
# Starts Alvetra here with what it needs from stubs/: the SQL Server replacement on 127.0.0.1,1433
# (one login, the program's own default database login; data in DIR/sql) with the database MyDB
# made from src/Database on the first start, the servers and serial devices of stubs/Servers and
# stubs/Devices, and the program's registry settings (Mono keeps HKEY_LOCAL_MACHINE under
# /etc/mono/registry) pointing it at 127.0.0.1 with SQL login. Then runs the program with mono.
# Needs a display (DISPLAY, e.g. from Xvfb), where it starts the window manager openbox (which ends
# at once where one runs): Mono sends the program's SendKeys to the active window.
# Usage: stubs/start.sh [DIR]   (default ~/.alvetra)
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
DIR=${1:-$HOME/.alvetra}
SQL=$ROOT/stubs/SqlServer/bin/Debug/net48/SqlServer.exe
APP=$ROOT/src/bin/Debug/net48/Alvetra.exe
LOGIN=Velvolix PASSWORD='<DB_PASSWORD>'
export MONO_IOMAP=all
[ -f "$APP" ] && [ -f "$SQL" ] || dotnet build -nologo -v q "$ROOT/tests/Alvetra.Tests" > /dev/null
DIR=$(mkdir -p "$DIR/sql" && cd "$DIR" && pwd)
# The replacement runs in the program's folder too: a path C:\X both name is the same file there.
cd "$ROOT/src/bin/Debug/net48"
if ! ss -ltn | grep -q '127.0.0.1:1433 '; then
  nohup mono "$SQL" --port 1433 --data "$DIR/sql" --login "$LOGIN=$PASSWORD" > "$DIR/sql.log" 2>&1 &
  sleep 2
fi
[ -f "$DIR/sql/MyDB.mdf" ] ||
  mono "$SQL" --script "$ROOT"/src/Database/*.sql --server 127.0.0.1,1433 --user "$LOGIN" --password "$PASSWORD" --database MyDB --create
ss -ltn | grep -q '127.0.0.1:21 ' || "$ROOT/stubs/Servers/start.sh" "$DIR/servers"
[ -e /dev/ttyUSB90 ] || "$ROOT/stubs/Devices/start.sh" "$DIR/devices"
KEY=/etc/mono/registry/LocalMachine/software/velvolix/alvetra/key
mkdir -p "$KEY"
grep -qs LocationKey "$KEY/values.xml" || cat > "$KEY/values.xml" <<'XML'
<values>
<value name="LocationKey" type="string">127.0.0.1</value>
<value name="ConnectionKey" type="string">SQLSERVER1</value>
<value name="Data" type="string">MyDB</value>
<value name="Online" type="string">0</value>
</values>
XML
openbox > "$DIR/openbox.log" 2>&1 &
sleep 1
exec mono Alvetra.exe
