#!/usr/bin/env bash
# Builds the Forgot Password page and serves it at http://127.0.0.1:8080/ForgotPassword.aspx:
# nginx (127.0.0.1:8080) in front of fastcgi-mono-server4 (127.0.0.1:9000), and Debian's aiosmtpd
# as the mail server (127.0.0.1:2525), whose messages (OTPs, new passwords) go to host/logs/mail.log.
#   bash host/run.sh         serves until Ctrl-C
#   bash host/run.sh test    runs the tests against the served page, then stops everything
set -euo pipefail
cd "$(dirname "$0")/.."
root=$PWD
mkdir -p host/logs host/temp
dotnet build src/App.vbproj -nologo -v quiet
if [ "${1:-}" = test ]; then dotnet build tests/Tests.vbproj -nologo -v quiet; fi

pids=()
stop() { kill "${pids[@]}" 2>/dev/null || true; wait 2>/dev/null || true; }
trap stop EXIT
trap 'exit 130' INT TERM
PYTHONUNBUFFERED=1 /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 > host/logs/mail.log 2>&1 &
pids+=($!)
fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:9000 > host/logs/mono.log 2>&1 &
pids+=($!)
nginx -p "$root/host/" -c nginx.conf -e logs/nginx-error.log &
pids+=($!)
up=no
for _ in $(seq 60); do
    if curl -sf -o /dev/null --max-time 30 http://127.0.0.1:8080/ForgotPassword.aspx; then up=yes; break; fi
    sleep 1
done
[ $up = yes ] || { echo "The site did not start: see host/logs/." >&2; exit 1; }

if [ "${1:-}" = test ]; then
    MAIL_LOG="$root/host/logs/mail.log" dotnet test tests/Tests.vbproj --no-build -nologo
else
    echo "Open http://127.0.0.1:8080/ForgotPassword.aspx (OTPs and new passwords: host/logs/mail.log). Ctrl-C stops."
    wait
fi
