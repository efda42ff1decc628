#!/usr/bin/env bash
# Builds the ODBC text driver stand-in (odbctext.c) and registers it with unixODBC under the name
# the pump file readers of 005_FuelInterface ask for. Needs gcc, unixodbc-dev and odbcinst; run as
# root (odbcinst writes /etc/odbcinst.ini).
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p bin
gcc -shared -fPIC -O2 -o bin/libodbctext.so odbctext.c
printf '[Microsoft Text Driver (*.txt; *.csv)]\nDescription=Text file driver stand-in (stubs/OdbcText)\nDriver=%s\n' \
  "$PWD/bin/libodbctext.so" > odbctext.ini
odbcinst -u -d -n 'Microsoft Text Driver (*.txt; *.csv)' >/dev/null 2>&1 || true
odbcinst -i -d -f odbctext.ini >/dev/null
rm -f odbctext.ini
