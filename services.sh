#!/usr/bin/env bash
# Installs what a new machine lacks, starts MariaDB and PostgreSQL with the program's schemas, and
# builds and starts the MES REST API stand-in (stubs/) on 127.0.0.1:3030.
set -euo pipefail
cd "$(dirname "$0")"
need=()
for p in mono-complete xvfb fonts-nanum mariadb-server postgresql xdotool; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi

service mariadb start >/dev/null
mysql -uroot -hlocalhost -e "ALTER USER root@localhost IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('YOUR_PASSWORD')"
mysql -uroot -hlocalhost < src/schema/mysql.sql

service postgresql start >/dev/null
su postgres -c "psql -qtc \"SELECT 1 FROM pg_roles WHERE rolname = 'YOUR_USERNAME'\"" | grep -q 1 ||
  su postgres -c "psql -qc \"CREATE ROLE \\\"YOUR_USERNAME\\\" LOGIN PASSWORD 'YOUR_PASSWORD'\""
su postgres -c "psql -qtc \"SELECT 1 FROM pg_database WHERE datname = 'mes-taltetec'\"" | grep -q 1 ||
  su postgres -c "psql -qc 'CREATE DATABASE \"mes-taltetec\" OWNER \"YOUR_USERNAME\"'"
PGPASSWORD=YOUR_PASSWORD PGOPTIONS="-c client_min_messages=warning" psql -q -h 127.0.0.1 -U YOUR_USERNAME -d mes-taltetec -f src/schema/postgres.sql

dotnet build stubs -c Release -o stubs/bin/out -v q -nologo >/dev/null
if ! curl -s -o /dev/null http://127.0.0.1:3030/; then
  PG_HOST=127.0.0.1 nohup dotnet stubs/bin/out/MesApiStub.dll http://127.0.0.1:3030/ >/tmp/mes-stub.log 2>&1 &
  for _ in $(seq 50); do curl -s -o /dev/null http://127.0.0.1:3030/ && break; sleep 0.2; done
fi
