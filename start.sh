#!/usr/bin/env bash
# Starts a program from bin/ with the device stand-in playing its controller:
#   ./start.sh MODEL PROGRAM.exe [program arguments]        (MODEL - starts no stand-in)
# The stand-in listens on TCP 127.0.0.1:${PORT:-9000} (in the program's LAN settings: 127.0.0.1 and that port) and
# on the serial link bin/COM1 (the program's port COM1). STANDIN_ARGS adds arguments (e.g. "--tcp 9999").
set -u
cd "$(dirname "$0")/bin"
model=$1; shift
export MONO_PATH=$PWD MONO_IOMAP=all LD_PRELOAD=$PWD/libserialshim.so
if [ "$model" != - ]; then
  sleep infinity | mono DeviceStandIn.exe --model "$model" --tcp "${PORT:-9000}" --serial "$PWD/COM1" ${STANDIN_ARGS:-} &
  trap 'pkill -P $$' EXIT
  sleep 1
fi
if [ -n "${DISPLAY:-}" ]; then mono "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" mono "$@"; fi
