#!/usr/bin/env bash
# Starts the city lookup's MariaDB server on 127.0.0.1 and loads its `countries` database
# (src/countries.sql), with the user that src/App.config's connection string names. Installs
# MariaDB where it is missing. ANTCALC_DB_DIR sets where the server keeps its data.
set -euo pipefail
cd "$(dirname "$0")"
PATH=$PATH:/usr/sbin
dir=${ANTCALC_DB_DIR:-/tmp/antcalc-db}
sock=$dir/mysqld.sock
me=$(id -un)
setting() { grep -o 'connectionString="[^"]*"' src/App.config | grep -o "$1=[^;\"]*" | cut -d= -f2; }
port=$(setting Port) user=$(setting Uid) password=$(setting Pwd) database=$(setting Database)

if ! command -v mariadbd >/dev/null; then
    sudo=; [ "$(id -u)" = 0 ] || sudo=sudo
    $sudo apt-get update
    DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y mariadb-server
fi
if ! mariadb-admin --socket="$sock" -u"$me" ping >/dev/null 2>&1; then
    if [ ! -d "$dir/data/mysql" ]; then
        mkdir -p "$dir/data"
        mariadb-install-db --user="$me" --datadir="$dir/data" >"$dir/install.log"
    fi
    nohup mariadbd --user="$me" --datadir="$dir/data" --socket="$sock" --port="$port" --bind-address=127.0.0.1 >"$dir/mariadbd.log" 2>&1 &
    for _ in $(seq 60); do
        mariadb-admin --socket="$sock" -u"$me" ping >/dev/null 2>&1 && break
        sleep 1
    done
fi
mariadb --socket="$sock" -u"$me" <<SQL
CREATE DATABASE IF NOT EXISTS \`$database\` CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS '$user'@'localhost' IDENTIFIED BY '$password';
CREATE USER IF NOT EXISTS '$user'@'127.0.0.1' IDENTIFIED BY '$password';
GRANT SELECT ON \`$database\`.* TO '$user'@'localhost', '$user'@'127.0.0.1';
SQL
mariadb --socket="$sock" -u"$me" "$database" < src/countries.sql
echo "MariaDB on 127.0.0.1:$port, database $database loaded"
