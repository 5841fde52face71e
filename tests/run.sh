#!/usr/bin/env bash
# Builds PelmeNo and its tests and runs them with Mono on a virtual display, beside the sensor
# stand-in on COM5 (its readings file named by SENSOR_READINGS), with the profile and settings in a
# fresh home folder.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build PelmeNo.Tests.vbproj -nologo -v q
dotnet build ../stubs/Sensor/Sensor.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
home=$(mktemp -d)
cp ../stubs/Sensor/readings.txt "$home/readings.txt"
set +e
HOME=$home XDG_CONFIG_HOME=$home/.config MONO_IOMAP=all SENSOR_READINGS=$home/readings.txt xvfb-run -a -s "-screen 0 1280x1024x24" \
  ../stubs/sensor.sh bin/Debug/net48 "$home/readings.txt" -- \
  mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" PelmeNo.Tests.dll -parallel none -noshadow | tee "$home/out.txt"
code=${PIPESTATUS[0]}
set -e
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$home/out.txt" |
  while read -r total errors failed skipped; do echo "tests: $((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"; done
rm -rf "$home"
exit "$code"
