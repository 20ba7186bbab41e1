#!/bin/sh
# Puts the stand-ins of the programs that BradeMex starts where it looks for them, in the folder
# given (the program's own folder), with the accounts that the tunnel stand-ins accept and the server
# config the program ships.
set -e
here=$(cd "$(dirname "$0")" && pwd)
app=$1
mkdir -p "$app/bin" "$app/lib" "$app/Proxifier" "$app/data"
cp "$here/nmdvpn.py" "$app/bin/nmdvpn"
cp "$here/nmdvpn.py" "$app/bin/nmdvpn.exe"
cp "$here/stnlc.py" "$app/bin/stnlc.exe"
cp "$here/stunnel.py" "$app/lib/stunnel.exe"
for helper in lib/x-injector.exe lib/c-payload.exe lib/mestart.dll Proxifier/Proxifier.exe; do
    cp "$here/helper.py" "$app/$helper"
done
cp "$here/accounts.txt" "$app/bin/accounts.txt"
cp "$here/../src/data/config.json" "$app/data/config.json"
