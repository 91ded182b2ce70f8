#!/bin/bash
# Installs what a fresh Debian machine lacks (Mono, Xvfb with the window manager openbox,
# PostgreSQL), starts the SQL Server stand-in, builds everything and runs every test.
set -euo pipefail
cd "$(dirname "$0")"
missing=""
for package in mono-devel xvfb xauth openbox postgresql; do
    dpkg -s "$package" >/dev/null 2>&1 || missing="$missing $package"
done
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $missing
fi
bash stubs/sqlserver/setup.sh
export MONO_IOMAP=all
xvfb-run -a bash -c 'openbox & dotnet test 001_lorbetor/tests/lorbetor.Tests.vbproj'
dotnet test 002_MobileCheckbox/tests/MobileCheckbox.Tests.csproj
dotnet build 002_MobileCheckbox/example/example.csproj
mono 002_MobileCheckbox/example/bin/Debug/net48/example.exe
