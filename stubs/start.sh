#!/bin/sh
# Builds BradeMex and starts it under Mono on the stand-ins in stubs/: the tunnel programs are laid
# beside it, cmd, taskkill, ping and netstat come first on PATH, the account and update service
# runs on 127.0.0.1:8711, and the config's addresses point at this machine.
set -e
here=$(cd "$(dirname "$0")" && pwd)
app=$here/../src/bin/Debug/net48
dotnet build "$here/../src/BradeMex.vbproj" -v q -nologo
sh "$here/layout.sh" "$app"
sed -i -e 's|https://accounts.example/account|http://127.0.0.1:8711/account|' \
       -e 's|https://updates.example/raw/version|http://127.0.0.1:8711/version|' \
       -e 's|"203.0.113.10"|"127.0.0.1"|' "$app/BradeMex.exe.config"
python3 "$here/account-service.py" 8711 &
service=$!
trap 'kill $service' EXIT
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 &
    export DISPLAY=:99
    sleep 1
fi
cd "$app"
PATH=$here/path:$PATH MONO_IOMAP=all mono BradeMex.exe
