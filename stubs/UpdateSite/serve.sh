#!/usr/bin/env bash
# Stand-in for the update site www.updates.example: serves, on this machine's port 80, the version
# page ITR1516.htm (holding VERSION) and the upgrade packages downloads/ITRUpgrade1516.exe and
# downloads/ITRUpgrade0910.exe (the ITRUpgrade stand-in). The host name is mapped to 127.0.0.1.
#   stubs/UpdateSite/serve.sh VERSION [FOLDER]      (run as root, after the build)
set -eu
here=$(cd "$(dirname "$0")" && pwd)
site=${2:-/tmp/updates.example}
mkdir -p "$site/downloads"
echo "$1" > "$site/ITR1516.htm"
for fy in 1516 0910; do cp "$here/bin/Debug/ITRUpgrade.exe" "$site/downloads/ITRUpgrade$fy.exe"; done
grep -q "www.updates.example" /etc/hosts || echo "127.0.0.1 www.updates.example" >> /etc/hosts
exec python3 -m http.server 80 --bind 127.0.0.1 --directory "$site"
