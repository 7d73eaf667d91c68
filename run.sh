#!/bin/bash
# Builds the program, its tests and the stand-ins of stubs/, then
#   ./run.sh test [dotnet test options] runs the tests (under xvfb-run)
#   ./run.sh start [boards] [options]  starts the board stand-in (boards 1..16, default 3; its
#                                      options: --rev R, --cells B=v1,v2,..., --no-drift) and
#                                      the program on it, on $DISPLAY or else under xvfb-run
set -e
cd "$(dirname "$0")"
here=$PWD
gcc -shared -fPIC -O2 -o stubs/native/libkernel32.so stubs/native/kernel32.c
gcc -shared -fPIC -O2 -o stubs/native/libptyserial.so stubs/native/ptyserial.c -ldl
dotnet build bq76PL455AQ1GUI.sln -nologo -v q
# Mono's Process.Start("notepad.exe", file) runs a managed exe found on PATH by its bare name, which
# fails: the PATH entry gets a script of that name that runs the Notepad stand-in
printf '#!/bin/sh\nexec mono "%s" "$@"\n' "$here/stubs/Notepad/bin/Debug/net48/notepad.exe" > stubs/Notepad/bin/notepad.exe
chmod +x stubs/Notepad/bin/notepad.exe
export MONO_IOMAP=all FONTCONFIG_FILE=$here/stubs/fonts.conf
export LD_LIBRARY_PATH=$here/stubs/native${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}
export PATH=$here/stubs/Notepad/bin:$PATH
preload=$here/stubs/native/libptyserial.so
case "$1" in
test)
    shift
    LD_PRELOAD=$preload xvfb-run -a dotnet test tests --no-build --blame-hang-timeout 10m "$@"
    ;;
start)
    shift
    boards=${1:-3}
    shift || true
    out=$(mktemp)
    mono stubs/BoardSim/bin/Debug/net48/BoardSim.exe --boards "$boards" "$@" > "$out" &
    sim=$!
    trap 'kill $sim 2>/dev/null; rm -f "$out"' EXIT
    until [ -s "$out" ]; do sleep 0.2; kill -0 $sim; done
    echo "board stand-in: $boards board(s) on $(head -1 "$out")"
    run=(mono src/bin/Debug/net48/bq76PL455AQ1GUI.exe)
    [ -n "$DISPLAY" ] || run=(xvfb-run -a "${run[@]}")
    LD_PRELOAD=$preload "${run[@]}"
    ;;
*)
    echo "usage: $0 test | start [boards] [stand-in options]" >&2
    exit 2
    ;;
esac
