#!/bin/bash
# Starts the stand-in for the PelmeNo sensor device (Sensor/, joined by socat to a pseudo-terminal
# linked as DIR/PORT) and, if a command follows "--", runs it in DIR with the ptyshim.so
# LD_PRELOAD that Mono's SerialPort needs there; without a command it prints that LD_PRELOAD and
# waits. The sensor's log (each command received) goes to the terminal and DIR/sensor.log.
# Usage: sensor.sh DIR [READINGS [PORT]] [-- COMMAND...]   (READINGS default Sensor/readings.txt,
# PORT default COM5). Example: stubs/sensor.sh src/bin/Debug/net48 -- mono PelmeNo.exe
set -e
here=$(cd "$(dirname "$0")" && pwd)
dir=$(cd "$1" && pwd); shift
readings=$here/Sensor/readings.txt; port=COM5
if [ $# -gt 0 ] && [ "$1" != -- ]; then readings=$1; shift; fi
if [ $# -gt 0 ] && [ "$1" != -- ]; then port=$1; shift; fi
if [ "$1" = -- ]; then shift; fi
readings=$(realpath "$readings")

shim=$here/Sensor/bin/ptyshim.so
exe=$here/Sensor/bin/Debug/net48/Sensor.exe
if [ ! "$shim" -nt "$here/ptyshim.c" ]; then
  mkdir -p "$(dirname "$shim")"
  gcc -shared -fPIC -o "$shim" "$here/ptyshim.c" -ldl
fi
if [ ! "$exe" -nt "$here/Sensor/Sensor.vb" ]; then
  dotnet build "$here/Sensor/Sensor.vbproj" >&2
fi

rm -f "$dir/$port"
socat PTY,link="$dir/$port",rawer,echo=0 EXEC:"mono $exe $readings" 2> >(tee -a "$dir/sensor.log" >&2) &
socat_pid=$!
trap 'rc=$?; kill $socat_pid 2>/dev/null; wait $socat_pid || :; exit $rc' EXIT
while [ ! -e "$dir/$port" ]; do sleep 0.1; done
echo "sensor stand-in on $dir/$port, readings from $readings" >&2

if [ $# -gt 0 ]; then
  (cd "$dir" && LD_PRELOAD=$shim "$@")
else
  echo "LD_PRELOAD=$shim"
  wait $socat_pid
fi
