#!/usr/bin/env bash
# Web host for the web parts (idempotent): nginx on 127.0.0.1:80 in front of fastcgi-mono-server4
# on 127.0.0.1:9001, serving three applications:
#   /ex17/      -> 003_ex17/src/
#   /mwWinProc/ -> 007_mwWinProc/src/
#   /wsWinProc/ -> stubs/wsWinProc/ (stand-in for the Windows-services SOAP service)
# Each site folder holds its pages and a bin/ with its compiled dll, so each web project sets
# <OutputPath>bin\</OutputPath> (003's ex17.vbproj too). Runtime files go to stubs/run/.
# Needs the Kerberos files that ../sqlserver/start.sh creates (run it first).
set -euo pipefail
stubs="$(cd "$(dirname "$0")/.." && pwd)"
repo="$(dirname "$stubs")"
run="$stubs/run"
mkdir -p "$run/nginx-tmp"

# alive PIDFILE NAME: the process in PIDFILE runs and is NAME (not a reused pid)
alive() { [ -f "$1" ] && grep -qa "$2" "/proc/$(cat "$1")/cmdline" 2>/dev/null; }

if ! alive "$run/mono-fastcgi.pid" fastcgi-mono-server4; then
  apps="/ex17/:$repo/003_ex17/src/,/mwWinProc/:$repo/007_mwWinProc/src/,/wsWinProc/:$stubs/wsWinProc/"
  KRB5_CONFIG="$run/krb5.conf" KRB5CCNAME="FILE:$run/krb5cc" \
    setsid fastcgi-mono-server4 /applications="$apps" /socket=tcp:127.0.0.1:9001 \
      /logfile="$run/mono-fastcgi.log" /loglevels=Standard \
      </dev/null >"$run/mono-fastcgi.out" 2>&1 &
  echo $! >"$run/mono-fastcgi.pid"
fi

if ! alive "$run/nginx.pid" nginx; then
  sed "s|@RUN@|$run|g" "$stubs/web/nginx.conf" >"$run/nginx.conf"
  nginx -e "$run/nginx-error.log" -c "$run/nginx.conf"
fi

for _ in $(seq 60); do
  if curl -sf -o /dev/null http://127.0.0.1/ && (exec 3<>/dev/tcp/127.0.0.1/9001) 2>/dev/null; then
    echo "web host: http://127.0.0.1/ex17/ http://127.0.0.1/mwWinProc/ http://127.0.0.1/wsWinProc/Service1.asmx"
    exit 0
  fi
  sleep 1
done
echo "web host did not come up; see $run/nginx-error.log and $run/mono-fastcgi.out" >&2
exit 1
