#!/usr/bin/env bash
# Starts the program under Mono and Xvfb, with the local replacement of the outside services
# (stubs/LocalServices) that Zalktis.exe.config points at; builds first where nothing is built yet.
set -u
cd "$(dirname "$0")"
exe=007_Zalktis/src/bin/Debug/net48/Zalktis.exe
services=stubs/LocalServices/bin/Debug/net48/LocalServices.exe
[ -f "$exe" ] && [ -f "$services" ] || dotnet build Zalktis.sln -nologo -v q || exit 1
mono "$services" --port 5799 --folder "${LOCALSERVICES_FOLDER:-$HOME/.local/share/Zalktis/LocalServices}" &
services_pid=$!
trap 'kill $services_pid 2>/dev/null' EXIT
MONO_IOMAP=all LANG=lv_LV.UTF-8 xvfb-run -a -s "-screen 0 1280x900x24" mono "$exe"
