#!/bin/sh
# Baut Programm und Tests und führt die Tests unter Mono und Xvfb aus.
set -e
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -c Release -nologo -v q
cd tests/bin/Release
export LANG=de_AT.UTF-8 MONO_IOMAP=all MONO_REGISTRY_PATH="$PWD/registry"
"$OLDPWD/stubs/registry.sh" "$MONO_REGISTRY_PATH"
xvfb-run -a -s "-screen 0 1600x1000x24" mono xunit.console.exe $PWD/Tests.dll -noappdomain
