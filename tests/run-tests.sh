#!/usr/bin/env bash
# Installs what is missing (install.sh: mono-complete, xvfb, mariadb-server), starts the MariaDB
# stand-in, builds the program with its tests and runs them under Xvfb, one at a time.
set -eu
cd "$(dirname "$0")/.."
bash install.sh
bash stubs/start-db.sh
dotnet build tests/JKEPREL.Tests/JKEPREL.Tests.vbproj -nologo -v q
runner=$(find ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48 -name xunit.console.exe)
cd tests/JKEPREL.Tests/bin/Debug/net48
MONO_IOMAP=all LANG=pl_PL.UTF-8 xvfb-run -a mono "$runner" JKEPREL.Tests.dll -parallel none -noshadow
