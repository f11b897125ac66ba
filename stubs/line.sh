#!/usr/bin/env bash
# Stand-in serial line, not the light source's cable: builds the pty shim (ptyshim.c), links two
# socat pty pairs, /dev/ttyUSB0 and /dev/ttyUSB1 for the program, $SOLA_SE2_LINE/device0 and
# device1 for the stand-in device (Device/), then:
#   bash stubs/line.sh test    builds the projects and runs the tests
#   bash stubs/line.sh start   builds, starts the stand-in device on device0 (25.5 degrees, model 5)
#                              and the program under Mono, its port set to /dev/ttyUSB0 if none is saved
set -eu
cd "$(dirname "$0")/.."
export SOLA_SE2_LINE=/tmp/sola-se2-line MONO_IOMAP=all
mkdir -p "$SOLA_SE2_LINE"
gcc -shared -fPIC -o "$SOLA_SE2_LINE/ptyshim.so" stubs/ptyshim.c -ldl
trap 'kill $(jobs -p) 2>/dev/null' EXIT
for n in 0 1; do
  rm -f "$SOLA_SE2_LINE/device$n"
  socat pty,raw,echo=0,link=/dev/ttyUSB$n pty,raw,echo=0,link="$SOLA_SE2_LINE/device$n" &
done
until [ -e "$SOLA_SE2_LINE/device0" ] && [ -e "$SOLA_SE2_LINE/device1" ]; do sleep 0.1; done
export LD_PRELOAD="$SOLA_SE2_LINE/ptyshim.so"
case "${1:-}" in
  test)
    dotnet test tests ;;
  start)
    dotnet build src && dotnet build stubs/Device
    ini=src/bin/Debug/net48/SOLASE2Controller.ini
    if ! grep -qs '^Portname=.' "$ini"; then
      [ -f "$ini" ] && sed -i '/^Portname=/d' "$ini"
      printf '[ComPort]\nPortname=/dev/ttyUSB0\n' >> "$ini"
    fi
    mono stubs/Device/bin/Debug/net48/Device.exe "$SOLA_SE2_LINE/device0" 25.5 5 &
    mono src/bin/Debug/net48/SOLASE2Controller.exe ;;
  *)
    echo "usage: bash stubs/line.sh test|start" >&2; exit 2 ;;
esac
