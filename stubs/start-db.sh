#!/usr/bin/env bash
# Stand-in for Microsoft SQL Server holding the Optima company database (schema CDN) and
# JK_EPREL's own tables (schema dbo): starts MariaDB for this machine only, with its own data
# folder, a user for the program and the sample Optima data of optima.sql. It creates none of
# the program's tables (the program does that from sql.txt on its first start).
# NO_BACKSLASH_ESCAPES: as in SQL Server, "\" in a string literal (the attachment paths) is a
# plain character. Running it again does no harm: a running server is left as it is and
# optima.sql only fills what is missing.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
data=${JK_EPREL_DB_DIR:-$HOME/.jk_eprel_db}
port=${JK_EPREL_DB_PORT:-3307}
sock=$data/mysqld.sock
client() { mariadb --socket="$sock" -uroot "$@"; }

if ! client -e "SELECT 1" >/dev/null 2>&1; then
    if [ ! -d "$data/mysql" ]; then
        mkdir -p "$data"
        mariadb-install-db --user="$(id -un)" --datadir="$data" --lower-case-table-names=1 \
            --auth-root-authentication-method=socket >/dev/null
    fi
    mariadbd --user="$(id -un)" --datadir="$data" --socket="$sock" --port="$port" \
        --bind-address=127.0.0.1 --pid-file="$data/mysqld.pid" --log-error="$data/error.log" \
        --lower-case-table-names=1 --character-set-server=utf8mb4 \
        --collation-server=utf8mb4_unicode_ci --skip-log-bin \
        --sql-mode=STRICT_TRANS_TABLES,NO_ENGINE_SUBSTITUTION,NO_BACKSLASH_ESCAPES >/dev/null 2>&1 &
    for _ in $(seq 60); do client -e "SELECT 1" >/dev/null 2>&1 && break; sleep 1; done
fi
client < "$here/optima.sql"
echo "MariaDB stand-in ready on 127.0.0.1:$port"
