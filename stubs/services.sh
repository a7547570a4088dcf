#!/usr/bin/env bash
# Starts and stops the stand-ins the program needs here:
#   PostgreSQL (a cluster of its own on port 5433) behind the SQL Server stand-in in stubs/sqlserver,
#   and the printer stand-in: CUPS with the cups-pdf printer "PDF" (pages land in ~/PDF).
# Usage: stubs/services.sh up DATABASE PORT [new]   (creates DATABASE from schema.sql when it is
#        missing; "new" drops it first)
#        stubs/services.sh down PORT          (PostgreSQL stops with the last stand-in)
set -e
here=$(cd "$(dirname "$0")" && pwd)
pgdata=/tmp/dyeing-pg
pgbin=$(ls -d /usr/lib/postgresql/*/bin | tail -n 1)
as_pg() { runuser -u postgres -- "$@"; }

case "$1" in
up)
    db=$2; port=$3
    if [ ! -d "$pgdata" ]; then
        install -d -o postgres -g postgres "$pgdata"
        as_pg "$pgbin/initdb" -D "$pgdata" -A trust -U postgres -E UTF8 --locale=C.UTF-8 >/dev/null
    fi
    if ! as_pg "$pgbin/pg_ctl" -D "$pgdata" status >/dev/null 2>&1; then
        as_pg "$pgbin/pg_ctl" -D "$pgdata" -l /tmp/dyeing-pg.log -o "-p 5433 -k /tmp -c listen_addresses=127.0.0.1" -w start >/dev/null
    fi
    [ "$4" = new ] && dropdb -h 127.0.0.1 -p 5433 -U postgres --if-exists --force "$db"
    if ! psql -h 127.0.0.1 -p 5433 -U postgres -lqt | cut -d'|' -f1 | grep -qw "$db"; then
        createdb -h 127.0.0.1 -p 5433 -U postgres "$db"
        psql -q -h 127.0.0.1 -p 5433 -U postgres -d "$db" -v ON_ERROR_STOP=1 -f "$here/sqlserver/schema.sql" >/dev/null
    fi
    [ -f /tmp/dyeing-standin-$port.pid ] && kill "$(cat /tmp/dyeing-standin-$port.pid)" 2>/dev/null && sleep 0.5
    dotnet build "$here/sqlserver" -o /tmp/dyeing-standin -v q -nologo >/dev/null
    nohup dotnet /tmp/dyeing-standin/SqlServerStandIn.dll "$port" "Host=127.0.0.1;Port=5433;Username=postgres;Database=$db" >/tmp/dyeing-standin-$port.log 2>&1 &
    echo $! >/tmp/dyeing-standin-$port.pid
    pgrep -x cupsd >/dev/null || cupsd
    lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
    lpadmin -d PDF
    for _ in $(seq 50); do (echo >/dev/tcp/127.0.0.1/"$port") 2>/dev/null && exit 0; sleep 0.2; done
    echo "the SQL Server stand-in did not start: /tmp/dyeing-standin-$port.log" >&2; exit 1
    ;;
down)
    [ -f /tmp/dyeing-standin-$2.pid ] && kill "$(cat /tmp/dyeing-standin-$2.pid)" 2>/dev/null || true
    rm -f /tmp/dyeing-standin-$2.pid
    # PostgreSQL stops with the last stand-in.
    ls /tmp/dyeing-standin-*.pid >/dev/null 2>&1 || as_pg "$pgbin/pg_ctl" -D "$pgdata" -m fast stop >/dev/null 2>&1 || true
    ;;
esac
