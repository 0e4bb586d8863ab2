#!/usr/bin/env bash
# Installs what the project needs, loads the database replacement, builds, and starts the payroll
# service stand-in on 127.0.0.1:8731. Safe to run twice; run it as root.
set -e
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
apt-get update
apt-get install -y mono-complete xvfb xauth mariadb-server odbc-mariadb libodbc2
service mariadb start
mariadb < stubs/hr_db.sql
dotnet build tests/Tests.vbproj
dotnet build stubs/PayrollService/PayrollService.vbproj
pkill -f PayrollService.exe || true
nohup mono stubs/PayrollService/bin/Debug/net48/PayrollService.exe http://127.0.0.1:8731/ \
  "Driver={MariaDB Unicode};Server=127.0.0.1;Database=hrd;User=hrd;Password=hrd" > /tmp/PayrollService.log 2>&1 &
for i in $(seq 30); do (exec 3<>/dev/tcp/127.0.0.1/8731) 2>/dev/null && exit 0; sleep 1; done
echo "the payroll service stand-in did not start" >&2; exit 1
