#!/usr/bin/env bash
# Installs from Debian's packages what JK_EPREL needs to run and is missing here: Mono
# (mono-complete), Xvfb (xvfb) and MariaDB for the database stand-in (mariadb-server).
# Used by start.sh and tests/run-tests.sh.
set -eu
missing=""
command -v mono >/dev/null || missing="$missing mono-complete"
command -v xvfb-run >/dev/null || missing="$missing xvfb"
command -v mariadbd >/dev/null || missing="$missing mariadb-server"
if [ -n "$missing" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
