#!/usr/bin/env bash
# Starts the local SMTP server BugTrail's mail goes to (smtpd.py beside this script) and returns
# once it listens; if one already listens on PORT, leaves it be. Installs nothing: it needs the
# Debian packages python3-aiosmtpd, openssl and ca-certificates-mono (cert-sync, part of mono-complete).
# It makes a self-signed certificate for "localhost" (kept in $HOME/.config/bugtrail-smtp) and has
# Mono trust it for this HOME (run it under the HOME BugTrail runs with). Mail received: FOLDER/mail/new, one file a message.
# Usage: start-smtp.sh [FOLDER] [PORT]   (defaults /tmp/bugtrail-smtp and 2525)
# Login: SMTP_USER / SMTP_PASSWORD (defaults bugtrail@localhost / secret). Stop: kill $(cat FOLDER/smtpd.pid)
set -euo pipefail
FOLDER=${1:-/tmp/bugtrail-smtp}
PORT=${2:-2525}
export SMTP_USER=${SMTP_USER:-bugtrail@localhost} SMTP_PASSWORD=${SMTP_PASSWORD:-secret}
CERTS=$HOME/.config/bugtrail-smtp
mkdir -p "$FOLDER" "$CERTS"
if [ ! -f "$CERTS/cert.pem" ]; then
    # A subject of its own: cert-sync drops a new certificate whose subject an old one had.
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost/O=BugTrail $(date +%s%N)" \
        -addext subjectAltName=DNS:localhost -keyout "$CERTS/key.pem" -out "$CERTS/cert.pem" 2>/dev/null
fi
# cert-sync makes this certificate the only one in the user's Mono trust list; done on every call.
cert-sync --quiet --user "$CERTS/cert.pem" >/dev/null
listens() { (exec 3<>"/dev/tcp/localhost/$PORT") 2>/dev/null; }
if listens; then exit 0; fi
nohup /usr/bin/python3 "$(dirname "$0")/smtpd.py" "$FOLDER" "$PORT" "$CERTS" >"$FOLDER/smtpd.log" 2>&1 </dev/null &
for _ in $(seq 50); do
    listens && exit 0
    sleep 0.2
done
cat "$FOLDER/smtpd.log" >&2
exit 1
