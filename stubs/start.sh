#!/usr/bin/env bash
# Starts the program off Windows with the stand-ins in stubs/: builds it, writes sample hives (files
# plus their registry entries and keys) into a Mono registry folder of its own, puts stubs/ on PATH
# and runs App.exe under Mono on the DISPLAY it is given.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/../src/App.vbproj" -nologo -v q
export MONO_REGISTRY_PATH=${MONO_REGISTRY_PATH:-/tmp/app-registry}
export MONO_IOMAP=all
export PATH="$here:$PATH"
hives=/tmp/app-hives
store="$MONO_REGISTRY_PATH/LocalMachine"
mkdir -p "$hives" "$store/software/microsoft/windows/currentversion"
entries=
for hive in SYSTEM SAM SECURITY; do
    key=$(echo "$hive" | tr 'A-Z' 'a-z')
    mkdir -p "$store/$key"
    [ -f "$store/$key/values.xml" ] || printf '<values>\n<value name="Sample"\ntype="string">%s hive</value>\n</values>\n' "$hive" > "$store/$key/values.xml"
    head -c $((256 * 1024)) /dev/urandom | base64 > "$hives/$hive"
    entries="$entries<value name=\"HKLM\\$hive\"
type=\"string\">\\Device\\HarddiskVolume1$(echo "$hives/$hive" | tr / '\\')</value>
"
done
printf '<values>\n%s</values>\n' "$entries" > "$store/software/microsoft/windows/currentversion/values.xml"
exec mono "$here/../src/bin/Debug/net48/App.exe"
