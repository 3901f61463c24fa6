#!/usr/bin/env bash
# Makes the PostgreSQL databases of SIM Galrovio ready on this machine (Debian 12, run as root):
# installs PostgreSQL when missing, starts the cluster, creates the login role simgalrovio
# (password simgalrovio) and creates and loads "sim-master" (sim-master.sql, then seed.sql) and
# "fechamento-ecommerce" (fechamento-ecommerce.sql) when they are missing. Safe to run again.
#   bash db/setup.sh           keep existing databases
#   bash db/setup.sh --reset   drop and recreate both databases
set -euo pipefail

DIR="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
cd /   # psql run as postgres must be able to enter the working directory
ROLE=simgalrovio
PASS=simgalrovio
PORT=5432
RESET=0
for arg in "$@"; do
    case "$arg" in
        --reset) RESET=1 ;;
        *) echo "usage: $0 [--reset]" >&2; exit 2 ;;
    esac
done

log() { echo "db/setup.sh: $*"; }

# 1. PostgreSQL installed?
if ! command -v pg_ctlcluster >/dev/null 2>&1 || ! ls /usr/lib/postgresql/*/bin/postgres >/dev/null 2>&1; then
    log "installing postgresql"
    export DEBIAN_FRONTEND=noninteractive
    apt-get update -qq
    apt-get install -y -qq postgresql >/dev/null
fi

# 2. The newest installed version and its cluster "main" (created when missing).
VER="$(ls /usr/lib/postgresql | sort -V | tail -n 1)"
if ! pg_lsclusters -h | awk -v v="$VER" '$1 == v && $2 == "main" { found = 1 } END { exit !found }'; then
    log "creating cluster $VER/main"
    pg_createcluster "$VER" main -p "$PORT" >/dev/null
fi
PORT="$(pg_lsclusters -h | awk -v v="$VER" '$1 == v && $2 == "main" { print $3 }')"

# 3. Start it (already running is fine) and wait for connections.
if ! pg_lsclusters -h | awk -v v="$VER" '$1 == v && $2 == "main" && $4 == "online" { found = 1 } END { exit !found }'; then
    log "starting cluster $VER/main"
    pg_ctlcluster "$VER" main start || true
fi
for _ in $(seq 1 60); do
    if runuser -u postgres -- pg_isready -q -p "$PORT" && runuser -u postgres -- pg_isready -q -h 127.0.0.1 -p "$PORT"; then
        break
    fi
    sleep 1
done
runuser -u postgres -- pg_isready -q -h 127.0.0.1 -p "$PORT" || { log "PostgreSQL $VER/main does not accept connections on 127.0.0.1:$PORT"; exit 1; }

# Superuser commands go through the local socket as postgres (peer authentication).
su_psql() { runuser -u postgres -- psql -X -q -v ON_ERROR_STOP=1 -p "$PORT" "$@"; }
# Loading goes over TCP as the role, as the program connects, so the role owns every object.
role_psql() { PGPASSWORD="$PASS" psql -X -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p "$PORT" -U "$ROLE" "$@"; }
db_exists() { [ "$(su_psql -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = '$1'")" = 1 ]; }

# 4. The login role. Its password is (re)set each run, so a role left from an old setup works too.
# Debian's pg_hba uses scram-sha-256 for host 127.0.0.1, which Npgsql supports since 4.0.
su_psql -d postgres <<SQL
DO \$\$
BEGIN
    IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = '$ROLE') THEN
        CREATE ROLE $ROLE LOGIN;
    END IF;
END
\$\$;
ALTER ROLE $ROLE LOGIN PASSWORD '$PASS';
SQL

# 5. The databases.
create_db() { # name, files to load in order
    local name="$1"; shift
    if [ "$RESET" = 1 ] && db_exists "$name"; then
        log "dropping $name"
        su_psql -d postgres -c "DROP DATABASE \"$name\" WITH (FORCE)"
    fi
    if db_exists "$name"; then
        log "$name exists, left as it is"
        return
    fi
    log "creating $name"
    su_psql -d postgres -c "CREATE DATABASE \"$name\" OWNER $ROLE ENCODING 'UTF8' TEMPLATE template0"
    # A file that fails drops the half-loaded database, so the next run loads it again.
    local f
    for f in "$@"; do
        log "loading $(basename "$f") into $name"
        if ! role_psql -d "$name" -1 -f "$f"; then
            log "loading $f failed; dropping $name"
            su_psql -d postgres -c "DROP DATABASE \"$name\" WITH (FORCE)"
            exit 1
        fi
    done
}
create_db sim-master "$DIR/sim-master.sql" "$DIR/seed.sql"
create_db fechamento-ecommerce "$DIR/fechamento-ecommerce.sql"

# 6. Check the program's way in.
role_psql -d sim-master -tAc "SELECT 1" >/dev/null
role_psql -d fechamento-ecommerce -tAc "SELECT 1" >/dev/null
log "ready: Host=127.0.0.1;Port=$PORT;Username=$ROLE (sim-master, fechamento-ecommerce)"
