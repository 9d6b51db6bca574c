#!/usr/bin/env bash
# Starts the program under Mono and Xvfb, with the local replacement of the outside services
# (stubs/LocalServices) that Zalktis.exe.config points at; builds first where nothing is built yet.
set -u
cd "$(dirname "$0")"
exe=Zalktis/bin/Debug/net48/Zalktis.exe
services=stubs/LocalServices/bin/Debug/net48/LocalServices.exe
[ -f "$exe" ] && [ -f "$services" ] || dotnet build Zalktis.sln -nologo -v q || exit 1
# Once for the user running it: Mono trusts the certificate of the replacement's https port.
crt=stubs/LocalServices/LocalServices.crt
[ -f "$HOME/.config/.mono/new-certs/Trust/$(openssl x509 -noout -subject_hash -in $crt).0" ] || cert-sync --quiet --user $crt
mono "$services" --port 5799 --https-port 5798 --folder "${LOCALSERVICES_FOLDER:-$HOME/.local/share/Zalktis/LocalServices}" &
services_pid=$!
trap 'kill $services_pid 2>/dev/null' EXIT
MONO_IOMAP=all LANG=lv_LV.UTF-8 xvfb-run -a -s "-screen 0 1280x900x24" mono "$exe"
