#!/usr/bin/env bash
# Starts every stand-in (idempotent): the SQL Server stand-in with its Kerberos KDC, and the
# web host. Programs that log in to the database need the environment that sqlserver/start.sh
# prints (KRB5_CONFIG, KRB5CCNAME).
set -euo pipefail
cd "$(dirname "$0")"
bash sqlserver/start.sh
bash web/start.sh
