#!/usr/bin/env bash
# Installs what is missing (install.sh: mono-complete, xvfb, mariadb-server), starts the
# MariaDB stand-in, builds JK_EPREL and runs it (under Xvfb where there is no display).
set -eu
cd "$(dirname "$0")"
bash install.sh
bash stubs/start-db.sh
dotnet build src/JKEPREL.vbproj -nologo -v q
cd src/bin/Debug/net48
export MONO_IOMAP=all LANG=pl_PL.UTF-8
if [ -n "${DISPLAY:-}" ]; then exec mono JKEPREL.exe; else exec xvfb-run -a mono JKEPREL.exe; fi
