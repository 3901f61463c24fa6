#!/usr/bin/env bash
# Starts the stand-in servers (StubServer.exe: SIM Master SOAP 18081, CNPJ API 18082, Millennium
# API 18083, note server 18084, SMTP sink 18025, FTP 18021, all on 127.0.0.1) in the background.
# Builds the program first when it is missing or older than its sources, waits until every port
# answers and writes the pid to $STUB_DIR/stubserver.pid (stop it with:
# kill "$(cat "$STUB_DIR/stubserver.pid")"). Does nothing when the pid in that file is still running.
# The SMTP sink's STARTTLS certificate (self-signed, for 127.0.0.1 and localhost) is made in
# $STUB_DIR/tls when missing and added to the machine's CA store and Mono's (needs root; otherwise
# to the user's Mono store), so SmtpClient with EnableSsl = True accepts it.
#   STUB_DIR    where the stand-ins keep what they receive (default /tmp/simgalrovio-stubs):
#               simmaster.log, mail/*.eml, millennium/*.json, notas/<number>.json, ftp/ (the FTP
#               root); the program's output goes to stubserver.out. STUB_SIMMASTER_LOG, STUB_MAIL_DIR,
#               STUB_MILLENNIUM_DIR, STUB_NOTAS_DIR, STUB_FTP_ROOT and STUB_SMTP_PFX (default
#               $STUB_DIR/tls/smtp.pfx) move single parts.
set -euo pipefail

DIR="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
export STUB_DIR="${STUB_DIR:-/tmp/simgalrovio-stubs}"
PIDFILE="$STUB_DIR/stubserver.pid"
EXE="$DIR/bin/Release/net48/StubServer.exe"
PORTS="18081 18082 18083 18084 18025 18021"

mkdir -p "$STUB_DIR"
if [ -f "$PIDFILE" ] && kill -0 "$(cat "$PIDFILE")" 2>/dev/null; then
    echo "stubs/Server/start.sh: already running (pid $(cat "$PIDFILE"))"
    exit 0
fi

export STUB_SMTP_PFX="${STUB_SMTP_PFX:-$STUB_DIR/tls/smtp.pfx}"
CRT="${STUB_SMTP_PFX%.pfx}.crt"
if [ ! -f "$STUB_SMTP_PFX" ]; then
    mkdir -p "$(dirname "$STUB_SMTP_PFX")"
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=SIM Galrovio SMTP sink $(date +%Y%m%d%H%M%S)" \
        -addext "subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost" -keyout "${CRT%.crt}.key" -out "$CRT" 2>/dev/null
    # Mono reads only the older PKCS#12 encryption, not OpenSSL 3's default.
    openssl pkcs12 -export -in "$CRT" -inkey "${CRT%.crt}.key" -out "$STUB_SMTP_PFX" -passout pass: \
        -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
fi
# Mono (BoringSSL) checks against its own store, filled by cert-sync: /usr/share/.mono/new-certs
# for the machine, ~/.config/.mono/new-certs for the user.
if ! grep -rqsF "$(sed -n 2p "$CRT")" /usr/share/.mono/new-certs/Trust ~/.config/.mono/new-certs/Trust; then
    if [ "$(id -u)" = 0 ]; then
        cp "$CRT" /usr/local/share/ca-certificates/simgalrovio-stub-smtp.crt
        update-ca-certificates >/dev/null
        cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
    else
        cert-sync --quiet --user "$CRT"
    fi
fi

if [ ! -f "$EXE" ] || [ -n "$(find "$DIR" -maxdepth 1 \( -name '*.vb' -o -name '*.vbproj' -o -name 'cnpj.json' \) -newer "$EXE")" ]; then
    dotnet build "$DIR/StubServer.vbproj" -c Release -nologo -v q
fi

nohup mono "$EXE" >"$STUB_DIR/stubserver.out" 2>&1 &
PID=$!
echo "$PID" >"$PIDFILE"

for port in $PORTS; do
    for _ in $(seq 1 150); do
        if ! kill -0 "$PID" 2>/dev/null; then
            echo "stubs/Server/start.sh: StubServer exited; its output:" >&2
            cat "$STUB_DIR/stubserver.out" >&2
            rm -f "$PIDFILE"
            exit 1
        fi
        if (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
            continue 2
        fi
        sleep 0.2
    done
    echo "stubs/Server/start.sh: port $port does not answer after 30 s" >&2
    exit 1
done
echo "stubs/Server/start.sh: stand-ins running (pid $PID), data in $STUB_DIR"
