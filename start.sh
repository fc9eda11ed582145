#!/usr/bin/env bash
# Starts fiscal.NET: installs what the machine lacks, starts a private MariaDB on 127.0.0.1 at the port of
# src/fiscal.ini (3307) when none answers there, loads db/ when its databases are missing, builds and runs the program.
#   ./start.sh          the whole start, on $DISPLAY (or on an Xvfb of its own when there is none)
#   ./start.sh banco    only the packages and the database (used by .ci/run)
set -e
cd "$(dirname "$0")"
raiz=$(pwd)
dados="$raiz/.db"
porta=$(sed -n 's/^porta=//p' src/fiscal.ini)
cliente=(mariadb --no-defaults -uroot -h127.0.0.1 -P"$porta")

if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! command -v mariadbd >/dev/null || ! command -v xauth >/dev/null; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth mariadb-server >/dev/null
fi

if ! mariadb-admin --no-defaults -uroot -h127.0.0.1 -P"$porta" ping >/dev/null 2>&1; then
    if [ ! -d "$dados/mysql" ]; then
        mkdir -p "$dados"
        mariadb-install-db --no-defaults --user=root --datadir="$dados" \
            --auth-root-authentication-method=normal --skip-test-db >/dev/null
    fi
    mariadbd --no-defaults --user=root --datadir="$dados" --socket="$dados/sock" --port="$porta" \
        --bind-address=127.0.0.1 --lower-case-table-names=1 --sql-mode=NO_ENGINE_SUBSTITUTION \
        --log-error="$dados/err.log" --pid-file="$dados/mariadb.pid" &
    for _ in $(seq 60); do
        mariadb-admin --no-defaults -uroot -h127.0.0.1 -P"$porta" ping >/dev/null 2>&1 && break
        sleep 1
    done
fi

if [ -z "$("${cliente[@]}" -N -e "SHOW DATABASES LIKE 'fiscal'")" ]; then
    for f in db/*.sql; do "${cliente[@]}" < "$f"; done
fi

[ "$1" = banco ] && exit 0

dotnet build src -v q -nologo
cd src/bin/Debug/net48
export MONO_IOMAP=all LANG=pt_BR.UTF-8
if [ -n "$DISPLAY" ]; then
    exec mono fiscalNET.exe
fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono fiscalNET.exe
