#!/usr/bin/env bash
# Installs what is missing (Debian: mono-complete, xvfb, mariadb-server), starts the MariaDB
# stand-in, builds the program with its tests and runs them under Xvfb, one at a time.
set -eu
cd "$(dirname "$0")/.."
missing=""
command -v mono >/dev/null || missing="$missing mono-complete"
command -v xvfb-run >/dev/null || missing="$missing xvfb"
command -v mariadbd >/dev/null || missing="$missing mariadb-server"
if [ -n "$missing" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
bash stubs/start-db.sh
dotnet build tests/JKEPREL.Tests/JKEPREL.Tests.vbproj -nologo -v q
runner=$(find ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48 -name xunit.console.exe)
cd tests/JKEPREL.Tests/bin/Debug/net48
MONO_IOMAP=all LANG=pl_PL.UTF-8 xvfb-run -a mono "$runner" JKEPREL.Tests.dll -parallel none -noshadow
