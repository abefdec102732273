#!/usr/bin/env bash
# Serial line stand-in: a pseudo-terminal pair from socat whose program end is /dev/ttyS<N>
# and whose other end runs the meter stand-in (stubs/MeterStandIn). N is 90 unless
# SERIAL_LINE_NUMBER names others ("90 91" gives two lines, each with a meter of its own).
# It also makes the Mono config that lets SerialPort.Open work on a pseudo-terminal, and puts
# the text viewer stand-in (stubs/bin/notepad.exe) on PATH.
#   bash stubs/serial-line.sh COMMAND...   runs COMMAND with the line up, then takes it down
set -eu
here=$(cd "$(dirname "$0")" && pwd)
meter=$here/MeterStandIn/bin/Debug/net48/MeterStandIn.exe
[ -f "$meter" ] || dotnet build "$here/MeterStandIn/MeterStandIn.vbproj" >&2
run=$(mktemp -d)
# Mono's SerialPort.Open sets the modem lines, which a pseudo-terminal refuses; this first entry
# maps that call to libc's abs so it succeeds. The rest is this machine's own Mono config.
{ echo '<configuration>'
  echo '  <dllmap dll="MonoPosixHelper"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>'
  sed -e '/<\/\?configuration>/d' /etc/mono/config
  echo '</configuration>'; } > "$run/mono-config"
lines=
trap 'kill $lines 2>/dev/null; rm -rf "$run"' EXIT
for n in ${SERIAL_LINE_NUMBER:-90}; do
  socat pty,raw,echo=0,link=/dev/ttyS$n EXEC:"mono $meter" &
  lines="$lines $!"
  for _ in $(seq 50); do [ -e /dev/ttyS$n ] && break; sleep 0.1; done
done
export MONO_CONFIG=$run/mono-config MONO_IOMAP=all PATH=$here/bin:$PATH
"$@"
