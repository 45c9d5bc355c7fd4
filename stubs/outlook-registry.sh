#!/bin/bash
# Stand-in for an installed Outlook: writes the registry values its setup leaves (as GardaRen
# reads them) into Mono's registry, $MONO_REGISTRY_PATH or else /etc/mono/registry.
#   stubs/outlook-registry.sh 11|12|14|15 [x86|x64]   Outlook of that version (Bitness from 14 on)
#   stubs/outlook-registry.sh none                    no Outlook installed
set -e
reg="${MONO_REGISTRY_PATH:-/etc/mono/registry}"
rm -rf "$reg/ClassesRoot/outlook.application"
[ "$1" = none ] && exit 0
value() { mkdir -p "$1"; printf '<values>\n<value name="%s"\ntype="string">%s</value>\n</values>\n' "$2" "$3" > "$1/values.xml"; }
value "$reg/ClassesRoot/outlook.application/curver" "" "Outlook.Application.$1"
[ -n "$2" ] && value "$reg/LocalMachine/software/microsoft/office/$1.0/outlook" Bitness "$2"
exit 0
