#!/bin/sh
# Stand-in for a GPS receiver (a device). It writes the Mono config named by MONO_CONFIG, a copy of
# /etc/mono/config in which the MonoPosixHelper entry lists its serial functions by name and maps
# set_signal (DTR/RTS, which a pseudo-terminal refuses) to libc's isatty, so that SerialPort opens a
# pseudo-terminal; then socat makes one at PORT and writes the lines of FILE to it, one a second.
# Usage: MONO_CONFIG=/tmp/mhp-mono.config stubs/gps-receiver.sh FILE [PORT]  (PORT: /dev/ttyUSB0)
set -eu
if [ "$1" = --feed ]; then
    while :; do while IFS= read -r line; do printf '%s\r\n' "$line"; sleep 1; done < "$2"; done
fi
file=$(realpath "$1")
port=${2:-/dev/ttyUSB0}
lib=libMonoPosixHelper.so
entries="<dllentry dll=\"libc.so.6\" name=\"set_signal\" target=\"isatty\"/>"
for f in open_serial read_serial write_serial poll_serial close_serial set_attributes \
         get_bytes_in_buffer discard_buffer get_signals breakprop is_baud_rate_legal; do
    entries="$entries<dllentry dll=\"$lib\" name=\"$f\" target=\"$f\"/>"
done
sed "s|<dllmap dll=\"MonoPosixHelper\" \(.*\) />|<dllmap dll=\"MonoPosixHelper\" \1>$entries</dllmap>|" \
    /etc/mono/config > "$MONO_CONFIG"
exec socat PTY,link="$port",raw,echo=0 EXEC:"sh $(realpath "$0") --feed $file"
