#!/usr/bin/env bash
# Prepares this Debian machine for BitRFM: installs Mono, Xvfb, MariaDB and the ODBC driver,
# generates the ja_JP.UTF-8 locale, starts a private MariaDB on 127.0.0.1 (data outside the
# checkout), loads the sample database and writes the ODBC DSNs RFMDB (sample) and RFMTEST
# (tests). Safe to run again: it installs, starts and loads only what is missing.
#   --reset   reload db/sample.sql into the sample database (drops its tables)
# Writes $RFM_STATE/env.sh, which the start and test commands source.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
RFM_STATE=${RFM_STATE:-/var/tmp/bitrfm}
RFM_DB_PORT=${RFM_DB_PORT:-3307}
DATA=$RFM_STATE/mysql
SOCK=$DATA/mysqld.sock
RESET=0; [ "${1:-}" = "--reset" ] && RESET=1
SUDO=""; [ "$(id -u)" -ne 0 ] && SUDO=sudo

PKGS="mono-complete xvfb xauth xdotool imagemagick mariadb-server unixodbc odbc-mariadb locales fonts-ipafont-gothic"
missing=""
for p in $PKGS; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  $SUDO apt-get update -qq
  DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y -qq $missing >/dev/null
fi
if ! locale -a 2>/dev/null | grep -qi '^ja_JP\.utf-\?8$'; then
  $SUDO localedef -i ja_JP -f UTF-8 ja_JP.UTF-8
fi

mkdir -p "$RFM_STATE"
if [ ! -d "$DATA/mysql" ]; then
  mariadb-install-db --user="$(id -un)" --datadir="$DATA" --auth-root-authentication-method=normal >/dev/null 2>&1
fi
if ! mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1; then
  setsid mariadbd --user="$(id -un)" --datadir="$DATA" --socket="$SOCK" --port="$RFM_DB_PORT" \
    --bind-address=127.0.0.1 --pid-file="$DATA/mysqld.pid" --skip-log-bin \
    >"$RFM_STATE/mysqld.log" 2>&1 < /dev/null &
  for _ in $(seq 1 60); do
    mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1 && break
    sleep 0.5
  done
fi
sql() { mariadb --socket="$SOCK" -uroot "$@"; }
have_sample=$(sql -N -e "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema='rfm_sample' AND table_name='purchases'")
sql <<'SQL'
CREATE DATABASE IF NOT EXISTS rfm_sample CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS rfm_test CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'rfm'@'localhost' IDENTIFIED BY 'rfm';
CREATE USER IF NOT EXISTS 'rfm'@'127.0.0.1' IDENTIFIED BY 'rfm';
GRANT ALL ON rfm_sample.* TO 'rfm'@'localhost', 'rfm'@'127.0.0.1';
GRANT ALL ON rfm_test.* TO 'rfm'@'localhost', 'rfm'@'127.0.0.1';
SQL
if [ "$have_sample" = "0" ] || [ $RESET = 1 ]; then
  sql --default-character-set=utf8mb4 rfm_sample < "$ROOT/db/sample.sql"
fi

DRIVER=$(dpkg -L odbc-mariadb | grep '/libmaodbc\.so$' | head -1)
mkdir -p "$RFM_STATE/odbc"
cat > "$RFM_STATE/odbc/odbcinst.ini" <<INI
[MariaDB Unicode]
Driver=$DRIVER
INI
dsn() {
  printf '[%s]\nDriver=MariaDB Unicode\nSERVER=127.0.0.1\nPORT=%s\nDATABASE=%s\nCHARSET=utf8mb4\nOPTION=3\n\n' "$1" "$RFM_DB_PORT" "$2"
}
{ dsn RFMDB rfm_sample; dsn RFMTEST rfm_test; } > "$RFM_STATE/odbc/odbc.ini"

cat > "$RFM_STATE/env.sh" <<ENV
export ODBCSYSINI=$RFM_STATE/odbc
export LANG=ja_JP.UTF-8
export MONO_IOMAP=all
export PATH=$ROOT/stubs/bin:\$PATH
ENV
echo "BitRFM host ready: MariaDB 127.0.0.1:$RFM_DB_PORT, DSN RFMDB (rfm_sample) and RFMTEST (rfm_test), user rfm/rfm; source $RFM_STATE/env.sh"
