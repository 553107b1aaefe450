#!/usr/bin/env bash
# Baut die Tests und den Ersatz für winmm.dll und führt die Tests mit Mono unter Xvfb aus.
set -e
cd "$(dirname "$0")"
dotnet build Sudoku.Tests.vbproj -nologo -v q -clp:ErrorsOnly
aus=bin/Debug/net48
gcc -shared -fPIC -o $aus/libwinmm.so ../stubs/winmm.c
pakete=$(dotnet nuget locals global-packages -l | sed "s/^global-packages: //")
runner=${pakete%/}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
cd $aus
export MONO_IOMAP=all LD_LIBRARY_PATH="$PWD${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
xvfb-run -a mono "$runner" Sudoku.Tests.dll -parallel none "$@"
