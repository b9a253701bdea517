#!/bin/bash
# Builds and starts the program under Mono. Like an installer, it first records the program's
# folder as ExePath under HKEY_LOCAL_MACHINE (Mono keeps that key in /etc/mono/registry).
set -euo pipefail
cd "$(dirname "$0")/001_swx600/src"
dotnet build -nologo -v q >/dev/null
exe_dir="$PWD/bin/Debug/net48"
key="/etc/mono/registry/LocalMachine/software/ralmedex insight tools/swx600/basic"
mkdir -p "$key"
printf '<values>\n<value name="ExePath"\ntype="string">%s</value>\n</values>\n' "$exe_dir" > "$key/values.xml"
cd "$exe_dir"
MONO_IOMAP=all exec mono swx600.exe "$@"
