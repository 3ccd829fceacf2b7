#!/bin/sh
# Stand-in für die Windows-Registry unter Mono (kein Programmcode): legt im Ordner $1, auf den
# MONO_REGISTRY_PATH zeigt, den Schlüssel HKLM\SYSTEM\CurrentControlSet\Control\Session Manager\Environment
# mit PROCESSOR_ARCHITECTURE dieser Maschine an, den importer_Load liest.
set -e
case "$(uname -m)" in
  x86_64) arch=AMD64 ;;
  aarch64) arch=ARM64 ;;
  *) arch="$(uname -m)" ;;
esac
key="$1/LocalMachine/system/currentcontrolset/control/session manager/environment"
mkdir -p "$key"
printf '<values>\n<value name="PROCESSOR_ARCHITECTURE"\ntype="string">%s</value>\n</values>\n' "$arch" > "$key/values.xml"
