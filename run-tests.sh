#!/usr/bin/env bash
# Builds every project of MotionStages.sln and runs every part's tests under Mono (on an Xvfb of its own when there is no display).
#   ./run-tests.sh            all parts
#   ./run-tests.sh 003 010    only those parts' tests (the build is always whole)
set -uo pipefail
cd "$(dirname "$0")"
mkdir -p bin
gcc -shared -fPIC -o bin/libserialshim.so stubs/SerialShim/serialshim.c -ldl || exit 1
dotnet build MotionStages.sln -nologo -v q -clp:ErrorsOnly || exit 1
export MONO_IOMAP=all LD_PRELOAD="$PWD/bin/libserialshim.so"
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
if [ -z "${DISPLAY:-}" ]; then
  # One X server for the whole run; Xvfb picks a free display number itself and writes it to fd 9 once ready.
  dfile=$(mktemp)
  Xvfb -displayfd 9 -screen 0 1280x1024x24 -nolisten tcp 9>"$dfile" 2>/dev/null &
  xvfb=$!
  trap 'kill $xvfb 2>/dev/null; rm -f "$dfile"' EXIT
  for _ in $(seq 100); do [ -s "$dfile" ] && break; sleep 0.1; done
  export DISPLAY=":$(head -1 "$dfile")"
fi
parts=("$@"); [ ${#parts[@]} -gt 0 ] || parts=("")
passed=0; failed=0; status=0
for p in "${parts[@]}"; do
  for proj in ${p}*/tests/*.Tests.*proj; do
    [ -f "$proj" ] || continue
    grep -q "$(basename "$proj")" MotionStages.sln || continue
    dll="$(dirname "$proj")/bin/Debug/net48/$(basename "${proj%.*}").dll"
    # The X server now and then refuses the first connection of a run: wait until it answers, and run an assembly
    # once more when its process could not open the display at all.
    for try in 1 2; do
      for _ in $(seq 50); do xdotool getdisplaygeometry >/dev/null 2>&1 && break; sleep 0.2; done
      out=$(timeout -k 10 900 mono "$runner" "$dll" -noshadow -parallel none 2>&1); rc=$?
      echo "$out" | grep -q "Could not open display" || break
    done
    echo "$out"
    line=$(echo "$out" | grep -E "Total: [0-9]+" | tail -1)
    t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
    # The summary line decides: under Mono a finalizer may still throw at exit after every test has run.
    if [ -z "$line" ]; then echo "$dll: no summary (exit $rc)"; status=1; fi
    passed=$((passed + ${t:-0} - ${f:-0})); failed=$((failed + ${f:-0} + ${e:-0}))
  done
done
echo "$passed passed, $failed failed"
[ $failed -eq 0 ] && exit $status || exit 1
