#!/usr/bin/env bash
# Stand-in for the maker's update server: builds FW.zip, DE.zip, EN.zip, FR.zip and SND.zip from the
# folders in stubs/update-server/ and serves them, with the plain files there, on 127.0.0.1 at the
# port that stubs/App.config names. Runs until it is stopped.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
port=$(grep -o '127\.0\.0\.1:[0-9]*' "$here/App.config" | cut -d: -f2)
www=$(mktemp -d)
cd "$here/update-server"
cp version.txt *.UPD image.bin "$www"
for folder in FW DE EN FR SND; do python3 -m zipfile -c "$www/$folder.zip" "$folder"; done
exec python3 -m http.server --bind 127.0.0.1 --directory "$www" "$port"
