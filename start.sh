#!/bin/sh
# Baut das Programm und startet es unter Mono aus seinem Ausgabeordner.
set -e
cd "$(dirname "$0")"
dotnet build src/3DSkillboard.vbproj -c Release -nologo -v q
cd src/bin/Release
export LANG=de_AT.UTF-8 MONO_IOMAP=all MONO_REGISTRY_PATH="$PWD/registry"
"$OLDPWD/stubs/registry.sh" "$MONO_REGISTRY_PATH"
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a -s "-screen 0 1600x1000x24" mono 3DSkillboard.exe "$@"
fi
exec mono 3DSkillboard.exe "$@"
