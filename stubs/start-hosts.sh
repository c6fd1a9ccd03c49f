#!/bin/bash
# Stand-in hosts for Trader on this machine (run as root; safe to run again):
#  - MariaDB in place of SQL Server: 127.0.0.1:3306, root with no password, sql_mode MSSQL,
#    lower_case_table_names=1, its own data folder; the live server's database RSTLive is
#    loaded from stubs/RSTLive.sql when it is not there yet.
#  - CUPS with the cups-pdf queue "PDF" in place of the bill, KOT and label printers.
# Services are started directly (no systemd); what already runs is left alone.
# TRADER_DB_PORT and TRADER_DB_DIR choose another MariaDB (the tests use their own on 3317);
# TRADER_DB_FRESH=1 stops that one and starts it again from an empty data folder.
set -e

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
DATADIR=${TRADER_DB_DIR:-/var/lib/trader-mariadb}
PORT=${TRADER_DB_PORT:-3306}
SOCKET=$DATADIR/mysqld.sock
[ "$PORT" = 3306 ] && SOCKET=/run/mysqld/mysqld.sock
PIDFILE=$DATADIR/mariadbd.pid
PDFDIR=/var/spool/cups-pdf/PDF

if [ "$(id -u)" != 0 ]; then
    echo "start-hosts.sh: run as root" >&2
    exit 1
fi

# --- packages -------------------------------------------------------------------------------
missing=""
for p in mariadb-server cups printer-driver-cups-pdf; do
    if ! dpkg-query -W -f='${Status}' "$p" 2>/dev/null | grep -q "install ok installed"; then
        missing="$missing $p"
    fi
done
if [ -n "$missing" ]; then
    echo "installing:$missing"
    export DEBIAN_FRONTEND=noninteractive
    apt-get -o DPkg::Lock::Timeout=900 update -q
    apt-get -o DPkg::Lock::Timeout=900 install -y -q $missing
fi

# --- MariaDB --------------------------------------------------------------------------------
sql() { mariadb -h127.0.0.1 -P"$PORT" -uroot "$@"; }

if [ "${TRADER_DB_FRESH:-0}" = 1 ]; then
    if [ -f "$PIDFILE" ]; then
        pid=$(cat "$PIDFILE")
        kill "$pid" 2>/dev/null || true
        while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
    fi
    rm -rf "$DATADIR"
fi

if sql -e 'select 1' >/dev/null 2>&1; then
    echo "MariaDB: already running on 127.0.0.1:$PORT"
else
    if [ ! -d "$DATADIR/mysql" ]; then
        echo "MariaDB: creating the data folder $DATADIR"
        mkdir -p "$DATADIR"
        mariadb-install-db --no-defaults --user=root --datadir="$DATADIR" \
            --auth-root-authentication-method=normal --lower-case-table-names=1 \
            --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci >"$DATADIR/install-db.log" 2>&1 \
            || { cat "$DATADIR/install-db.log" >&2; exit 1; }
    fi
    mkdir -p "$(dirname "$SOCKET")"
    if [ -f "$PIDFILE" ] && kill -0 "$(cat "$PIDFILE")" 2>/dev/null; then
        echo "MariaDB: already starting (pid $(cat "$PIDFILE"))"
    else
        echo "MariaDB: starting"
        setsid mariadbd --no-defaults --user=root --datadir="$DATADIR" \
            --bind-address=127.0.0.1 --port="$PORT" --socket="$SOCKET" --pid-file="$PIDFILE" \
            --sql-mode=MSSQL --lower-case-table-names=1 \
            --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
            --log-error="$DATADIR/mariadbd.err" </dev/null >/dev/null 2>&1 &
    fi
    for i in $(seq 1 60); do
        sql -e 'select 1' >/dev/null 2>&1 && break
        sleep 1
    done
    if ! sql -e 'select 1' >/dev/null 2>&1; then
        echo "MariaDB: no answer on 127.0.0.1:$PORT; see $DATADIR/mariadbd.err" >&2
        exit 1
    fi
    echo "MariaDB: running on 127.0.0.1:$PORT (data $DATADIR)"
fi

# The live server's database
if [ "$(sql -N -e "SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE LOWER(SCHEMA_NAME)='rstlive'")" = 0 ]; then
    echo "MariaDB: loading RSTLive from stubs/RSTLive.sql"
    sql -e 'CREATE DATABASE RSTLive'
    if ! sql RSTLive <"$HERE/RSTLive.sql"; then
        sql -e 'DROP DATABASE RSTLive'
        echo "MariaDB: RSTLive.sql failed" >&2
        exit 1
    fi
else
    echo "MariaDB: RSTLive present"
fi

# --- CUPS and the PDF printer -----------------------------------------------------------------
# Every PDF lands in one folder, whoever prints (Out for local users, AnonDirName for others).
conf=/etc/cups/cups-pdf.conf
if ! grep -q "^Out $PDFDIR\$" "$conf" || ! grep -q "^AnonDirName $PDFDIR\$" "$conf"; then
    sed -i -e '/^Out /d' -e '/^AnonDirName /d' "$conf"
    printf 'Out %s\nAnonDirName %s\n' "$PDFDIR" "$PDFDIR" >>"$conf"
fi
mkdir -p "$PDFDIR"
chmod 1777 "$PDFDIR"

if lpstat -r 2>/dev/null | grep -q "is running"; then
    echo "CUPS: already running"
else
    echo "CUPS: starting cupsd"
    mkdir -p /run/cups
    cupsd
    for i in $(seq 1 30); do
        lpstat -r 2>/dev/null | grep -q "is running" && break
        sleep 1
    done
    lpstat -r 2>/dev/null | grep -q "is running" || { echo "CUPS: cupsd did not start" >&2; exit 1; }
fi

if lpstat -p PDF >/dev/null 2>&1; then
    echo "CUPS: queue PDF present"
else
    echo "CUPS: adding queue PDF"
    lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>&1 | grep -v -i "deprecated" || true
    lpadmin -d PDF
    lpstat -p PDF >/dev/null
fi
echo "CUPS: printer PDF writes its PDFs to $PDFDIR"
