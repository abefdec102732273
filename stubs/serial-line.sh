#!/usr/bin/env bash
# Serial line stand-in: a pseudo-terminal pair from socat whose program end is /dev/ttyS<N>
# (N from SERIAL_LINE_NUMBER, 90 unless set) and whose other end runs the meter stand-in
# (stubs/MeterStandIn). It also makes the Mono config that lets SerialPort.Open work on a
# pseudo-terminal, and puts the text viewer stand-in (stubs/bin/notepad.exe) on PATH.
#   bash stubs/serial-line.sh COMMAND...   runs COMMAND with the line up, then takes it down
set -eu
here=$(cd "$(dirname "$0")" && pwd)
port=/dev/ttyS${SERIAL_LINE_NUMBER:-90}
meter=$here/MeterStandIn/bin/Debug/net48/MeterStandIn.exe
[ -f "$meter" ] || dotnet build "$here/MeterStandIn/MeterStandIn.vbproj" >&2
run=$(mktemp -d)
# Mono's SerialPort.Open sets the modem lines, which a pseudo-terminal refuses; this first entry
# maps that call to libc's abs so it succeeds. The rest is this machine's own Mono config.
{ echo '<configuration>'
  echo '  <dllmap dll="MonoPosixHelper"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>'
  sed -e '/<\/\?configuration>/d' /etc/mono/config
  echo '</configuration>'; } > "$run/mono-config"
socat pty,raw,echo=0,link="$port" EXEC:"mono $meter" &
line=$!
trap 'kill $line 2>/dev/null; rm -rf "$run"' EXIT
for _ in $(seq 50); do [ -e "$port" ] && break; sleep 0.1; done
export MONO_CONFIG=$run/mono-config MONO_IOMAP=all PATH=$here/bin:$PATH
"$@"
