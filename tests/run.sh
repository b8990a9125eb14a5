#!/usr/bin/env bash
# Builds both programs, the stand-ins and the tests, and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
# The update servers that the programs name (updates.example, www.vendor-app.example) are this machine: see README.
grep -q " updates.example" /etc/hosts || echo "127.0.0.1 updates.example" >> /etc/hosts
grep -q " www.vendor-app.example" /etc/hosts || echo "127.0.0.1 www.vendor-app.example" >> /etc/hosts
dotnet build Reisekosten.slnx
# The tests empty and refill TeltaVan's data folder (/usr/share/JalsaVel): they get a scratch one, mounted over it in
# a mount namespace of their own, so that the machine's own data stays as it is. There, too, the program's fixed mail
# host smtp.1und1.de (internal mail, CDOMail) is this machine: a copy of /etc/hosts with that line is mounted over it.
mkdir -p /usr/share/JalsaVel
scratch=$(mktemp -d)
hosts=$(mktemp)
cp /etc/hosts "$hosts" && chmod 644 "$hosts" && echo "127.0.0.1 smtp.1und1.de" >> "$hosts"
unshare -m bash -c "mount --bind $scratch /usr/share/JalsaVel && mount --bind $hosts /etc/hosts && xvfb-run -a dotnet test tests/Tests.vbproj --no-build"
