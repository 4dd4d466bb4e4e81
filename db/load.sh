#!/bin/sh
# Starts PostgreSQL on 127.0.0.1:5432 (a cluster of its own under /tmp, unless a server answers
# there already) and loads the schema and sample data into a new database h0239.
set -e
cd "$(dirname "$0")"
BIN=$(ls -d /usr/lib/postgresql/*/bin | tail -n 1)
DATA=/tmp/h0239-pgdata
if "$BIN/pg_isready" -q -h 127.0.0.1 -p 5432; then
    SOCKET=""                   # a server of the machine's: its own socket and postgres user
    [ -S /tmp/.s.PGSQL.5432 ] && SOCKET="-h /tmp"
else
    rm -f "$DATA/postmaster.pid" /tmp/.s.PGSQL.5432.lock   # left by a server that no longer answers
    if [ ! -f "$DATA/PG_VERSION" ]; then
        mkdir -p "$DATA" && chown postgres "$DATA"
        su postgres -c "$BIN/initdb -D $DATA -A trust -E UTF8 --locale=C.UTF-8" >/dev/null
    fi
    su postgres -c "$BIN/pg_ctl -D $DATA -l $DATA/server.log -w -o '-c listen_addresses=127.0.0.1 -p 5432 -k /tmp' start" >/dev/null
    SOCKET="-h /tmp"
fi
su postgres -c "psql -q -v ON_ERROR_STOP=1 $SOCKET -p 5432 -d postgres" <<'SQL'
set client_min_messages = warning;
drop database if exists h0239;
drop role if exists h0239;
create role h0239 login password 'h0239';
create database h0239 owner h0239 encoding 'UTF8' template template0;
SQL
PGPASSWORD=h0239 psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p 5432 -U h0239 -d h0239 -f schema.sql -f data.sql
echo "database h0239 ready on 127.0.0.1:5432"
