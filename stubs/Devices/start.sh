#!/bin/bash
# Stand-ins for the serial devices the program writes to, the customer display and the cash
# drawer: pseudo-terminals made by socat, linked as /dev/ttyUSB90 (display) and /dev/ttyUSB91
# (drawer) so that Configure lists them with the serial ports (its DisplayPort and DrawerPort).
# Whatever the program sends arrives in DIR/display.out and DIR/drawer.out.
# Mono's SerialPort sets the RTS line when it opens a port, which a pseudo-terminal refuses; the
# Mono setting ~/.mono/config sends that one call (MonoPosixHelper set_signal) to sched_yield.
# Debian package: socat.   Usage: start.sh [DIR]   (DIR defaults to /tmp/alvetra-devices)
DIR=${1:-/tmp/alvetra-devices}
mkdir -p "$DIR" ~/.mono
grep -qs set_signal ~/.mono/config || cat > ~/.mono/config <<'XML'
<configuration>
  <dllmap dll="MonoPosixHelper">
    <dllentry dll="libMonoPosixHelper.so" name="set_signal" target="sched_yield"/>
  </dllmap>
</configuration>
XML
socat -u pty,raw,echo=0,link=/dev/ttyUSB90 "OPEN:$DIR/display.out,creat,append" &
socat -u pty,raw,echo=0,link=/dev/ttyUSB91 "OPEN:$DIR/drawer.out,creat,append" &
sleep 0.5
