#!/usr/bin/env bash
# Runs Analog1 (or the command given, such as the tests) beside the stand-in radio, RadioStandIn/:
# socat makes a pseudo-terminal pair in the program's folder, COM1 for the program and "radio" for
# the stand-in, which keeps the radio's memory in $RADIO_IMAGE (default radio.img there).
# Mono's SerialPort sets DTR and RTS on open, which a pseudo-terminal refuses; a copy of Mono's
# config maps that call (set_signal) to libc's abs, so the open goes through.
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
bin=$root/src/bin/Debug/net48
dotnet build "$root/src/Analog1.vbproj" -nologo -v q -clp:ErrorsOnly
dotnet build "$root/stubs/RadioStandIn/RadioStandIn.vbproj" -nologo -v q -clp:ErrorsOnly -o "$root/stubs/RadioStandIn/bin"
export MONO_CONFIG=$bin/mono.config MONO_IOMAP=all RADIO_PORT=$bin/COM1 RADIO_IMAGE=${RADIO_IMAGE:-$bin/radio.img}
sed '/MonoPosixHelper/i <dllmap dll="MonoPosixHelper"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>' /etc/mono/config > "$MONO_CONFIG"
cd "$bin"
socat pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=radio &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
while [ ! -e radio ]; do sleep 0.1; done
mono "$root/stubs/RadioStandIn/bin/RadioStandIn.exe" radio "$RADIO_IMAGE" &
cd - > /dev/null
if [ $# -gt 0 ]; then "$@"; else (cd "$bin" && mono Analog1.exe); fi
