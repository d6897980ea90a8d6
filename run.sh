#!/usr/bin/env bash
# bash run.sh test            installs what is missing, builds both programs and runs all tests
# bash run.sh editor          starts the editor
# bash run.sh player [FOLDER] starts the player in a built game folder (default: build/)
set -eu
top=$(cd "$(dirname "$0")" && pwd)
export MONO_IOMAP=all
export PATH="$top/stubs/bin:$PATH"
# the stand-in for winmm.dll (stubs/winmm), built into build/, where the programs find it from any folder
export LD_LIBRARY_PATH="$top/build${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
winmm() { mkdir -p "$top/build" && gcc -shared -fPIC -o "$top/build/libwinmm.so" "$top/stubs/winmm/winmm.c"; }
x() { if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" "$@"; fi; }

case "${1:-test}" in
test)
    if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v gcc >/dev/null; then
        apt-get update -qq && apt-get install -y -qq mono-complete xvfb gcc >/dev/null
    fi
    dotnet build "$top/tests/SellezaTests/SellezaTests.vbproj" -nologo -v q
    winmm
    cd "$top/tests/SellezaTests/bin"
    x mono xunit.console.exe SellezaTests.dll -noshadow -parallel none
    ;;
editor)
    winmm && cd "$top/build" && x mono Sellezadt.exe ;;
player)
    winmm && cd "${2:-$top/build}" && x mono Selleza.exe ;;
esac
