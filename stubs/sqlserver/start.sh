#!/usr/bin/env bash
# Starts the stand-in for SQL Server (not part of the product), idempotent: a local Kerberos KDC and a
# ticket for integrated logins, the host names of the parts' connection strings pointed at this machine,
# and the TDS server on 127.0.0.1:1433 (databases made anew from */src/<catalog>.sql when it starts).
# Everything it makes goes to stubs/run/. Prints the environment a program needs.
set -euo pipefail
repo="$(cd "$(dirname "$0")/../.." && pwd)"
run="$repo/stubs/run"
realm=STANDIN.LOCAL
mkdir -p "$run"
export KRB5_CONFIG="$run/krb5.conf" KRB5CCNAME="FILE:$run/krb5cc" KRB5_KDC_PROFILE="$run/kdc.conf"

if [ ! -f "$run/principal" ]; then
  port=$(python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
  cat > "$KRB5_CONFIG" <<EOF
[libdefaults]
  default_realm = $realm
  dns_lookup_kdc = false
  dns_canonicalize_hostname = false
  rdns = false
[realms]
  $realm = {
    kdc = 127.0.0.1:$port
  }
[domain_realm]
  localhost = $realm
EOF
  cat > "$KRB5_KDC_PROFILE" <<EOF
[kdcdefaults]
  kdc_ports = $port
  kdc_tcp_ports = $port
[realms]
  $realm = {
    database_name = $run/principal
    key_stash_file = $run/stash
    acl_file = $run/kadm5.acl
  }
EOF
  kdb5_util create -s -r "$realm" -P standin >/dev/null
  kadmin.local -r "$realm" -q "addprinc -pw standin $(id -un)" >>"$run/kdc-setup.log" 2>&1
  kadmin.local -r "$realm" -q "addprinc -randkey MSSQLSvc/localhost" >>"$run/kdc-setup.log" 2>&1
fi
if ! grep -qa krb5kdc "/proc/$(cat "$run/krb5kdc.pid" 2>/dev/null)/cmdline" 2>/dev/null; then
  krb5kdc -P "$run/krb5kdc.pid"
fi
echo standin | kinit "$(id -un)@$realm" >/dev/null

hosts="dbserver.example dbhost.example board-db.example"
grep -q "dbserver.example" /etc/hosts || echo "127.0.0.1 $hosts" >> /etc/hosts

if ! (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; then
  dll="$repo/stubs/sqlserver/bin/Debug/sqlserver.dll"
  if [ ! -f "$dll" ] || [ -n "$(find "$repo/stubs/sqlserver" -maxdepth 1 -newer "$dll" -name '*.cs*')" ]; then
    dotnet build -v q -nologo "$repo/stubs/sqlserver/sqlserver.csproj" >"$run/sqlserver-build.log"
  fi
  nohup dotnet "$dll" "$run" "$repo"/*/src/*.sql >"$run/sqlserver.log" 2>&1 &
  for _ in $(seq 100); do
    (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break
    sleep 0.2
  done
  (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null || { cat "$run/sqlserver.log"; exit 1; }
fi
echo "KRB5_CONFIG=$KRB5_CONFIG"
echo "KRB5CCNAME=$KRB5CCNAME"
