#!/usr/bin/env bash
# Builds both programs, the stand-ins and the tests, and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
# The update servers that the programs name (updates.example, www.vendor-app.example) are this machine: see README.
grep -q " updates.example" /etc/hosts || echo "127.0.0.1 updates.example" >> /etc/hosts
grep -q " www.vendor-app.example" /etc/hosts || echo "127.0.0.1 www.vendor-app.example" >> /etc/hosts
dotnet build Reisekosten.slnx
xvfb-run -a dotnet test tests/Tests.vbproj --no-build
