#!/usr/bin/env bash
# Makes the Firebird stand-ins of the program's three external ERP databases ready on this machine
# (Debian 12, run as root): installs Firebird 3 (Debian's firebird3.0-server) when missing, keeps
# the SYSDBA password at masterkey, starts the server on 127.0.0.1:3050 and creates
# complementos.fdb, franquias.fdb and millenium.fdb in /var/lib/firebird/3.0/data from the stand-in
# schema files beside this script when they are missing (the connection strings COMPLEMENTOS,
# FRANQUIAS and MILLENIUM of src/App.config). Safe to run again.
set -euo pipefail

DIR="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
cd /
FB_VER=3.0
DATA=/var/lib/firebird/$FB_VER/data
SEC_DB=/var/lib/firebird/$FB_VER/system/security3.fdb
PASS_FILE=/etc/firebird/$FB_VER/SYSDBA.password
INIT=/etc/init.d/firebird$FB_VER
PASS=masterkey

log() { echo "stubs/firebird/setup.sh: $*"; }
listening() { (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null; }

# 1. Firebird installed? The package asks for the SYSDBA password through debconf; the answer is
# given beforehand so the install runs unattended.
if ! dpkg-query -W -f='${Status}' firebird$FB_VER-server 2>/dev/null | grep -q "ok installed"; then
    log "installing firebird$FB_VER-server"
    export DEBIAN_FRONTEND=noninteractive
    echo "firebird$FB_VER-server shared/firebird/sysdba_password/first_install password $PASS" | debconf-set-selections
    apt-get update -qq
    apt-get install -y -qq firebird$FB_VER-server >/dev/null
fi

# 2. The SYSDBA password. The package writes it into the security database only when it could
# start the server during the install (a container's policy-rc.d forbids that), and it keeps the
# password it set in SYSDBA.password. When that file does not hold masterkey, the password is set
# in the security database directly (embedded access, with the server stopped).
ISC_PASSWORD=""
if [ -f "$PASS_FILE" ]; then
    . "$PASS_FILE"
fi
if [ "${ISC_PASSWORD:-}" != "$PASS" ]; then
    log "setting the SYSDBA password"
    "$INIT" stop >/dev/null 2>&1 || true
    echo "CREATE OR ALTER USER SYSDBA PASSWORD '$PASS';" | runuser -u firebird -- isql-fb -q -user SYSDBA "$SEC_DB"
    install -m 0600 /dev/null "$PASS_FILE"
    printf 'ISC_USER=sysdba\nISC_PASSWORD="%s"\n' "$PASS" >"$PASS_FILE"
fi

# 3. Start the server (already running is fine) and wait for connections. The init script is
# called directly, since invoke-rc.d obeys policy-rc.d.
if ! listening; then
    log "starting firebird$FB_VER"
    "$INIT" start >/dev/null
fi
for _ in $(seq 1 30); do
    listening && break
    sleep 1
done
listening || { log "Firebird does not accept connections on 127.0.0.1:3050"; exit 1; }

# 4. The databases, created through the server as the program connects (so the server's user owns
# the files). A schema file that fails removes the half-made database, so the next run makes it
# again.
fb_isql() { isql-fb -q -bail -user SYSDBA -password "$PASS" "$@"; }
for name in complementos franquias millenium; do
    db="$DATA/$name.fdb"
    if [ -f "$db" ]; then
        log "$name.fdb exists, left as it is"
        continue
    fi
    log "creating $db"
    script="$(mktemp)"
    {
        echo "CREATE DATABASE '127.0.0.1:$db' DEFAULT CHARACTER SET UTF8;"
        cat "$DIR/$name.sql"
    } >"$script"
    if ! fb_isql -i "$script"; then
        rm -f "$script" "$db"
        log "loading $name.sql failed"
        exit 1
    fi
    rm -f "$script"
done

# 5. Check the program's way in.
for name in complementos franquias millenium; do
    echo "SELECT 1 FROM RDB\$DATABASE;" | fb_isql "127.0.0.1:$DATA/$name.fdb" >/dev/null
done
log "ready: DataSource=127.0.0.1;User=SYSDBA (complementos, franquias, millenium in $DATA)"
