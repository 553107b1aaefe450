#!/usr/bin/env bash
# Baut Sudoku und den Ersatz für winmm.dll (stubs/) nach build/ und startet das Programm dort
# unter Mono; ohne Anzeige (DISPLAY leer) unter Xvfb. Ein Argument ist eine Aufgabendatei.
set -e
cd "$(dirname "$0")"
datei=()
[ $# -gt 0 ] && datei=("$(realpath -m "$1")")
dotnet build src/Sudoku.vbproj -c Release -o build -nologo -v q
gcc -shared -fPIC -o build/libwinmm.so stubs/winmm.c
cd build
export MONO_IOMAP=all LD_LIBRARY_PATH="$PWD${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
if [ -z "$DISPLAY" ]; then
    exec xvfb-run -a mono Sudoku.exe "${datei[@]}"
fi
exec mono Sudoku.exe "${datei[@]}"
