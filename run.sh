#!/bin/bash
# bash run.sh test   installs what is missing, starts the private database, builds, runs the tests under Xvfb
# bash run.sh start  the same, then starts the program on this display
# The private MariaDB keeps its data in ${TMPDIR:-/tmp}/poupdtvpay-db and listens on 127.0.0.1:3307.
set -e
cd "$(dirname "$0")"
SUDO=$([ "$(id -u)" = 0 ] || echo sudo)
if ! command -v mono >/dev/null || ! command -v mariadbd >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null; then
  $SUDO apt-get update -q
  DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y -q mono-complete mariadb-server xvfb xauth
fi

ME=$(id -un)
DATA=${TMPDIR:-/tmp}/poupdtvpay-db
SOCK=$DATA/mysqld.sock
if ! mariadb-admin --socket="$SOCK" -u "$ME" ping >/dev/null 2>&1; then
  [ -d "$DATA/mysql" ] || mariadb-install-db --datadir="$DATA" --user="$ME" >/dev/null
  mariadbd --datadir="$DATA" --socket="$SOCK" --port=3307 --bind-address=127.0.0.1 --skip-name-resolve \
    --user="$ME" --pid-file="$DATA/mysqld.pid" --log-error="$DATA/mysqld.err" &
  for i in $(seq 60); do mariadb-admin --socket="$SOCK" -u "$ME" ping >/dev/null 2>&1 && break; sleep 1; done
fi
for db in poupdtvpay poupdtvpay_test; do
  mariadb --socket="$SOCK" -u "$ME" -e "create database if not exists $db;
    create user if not exists 'vpay'@'127.0.0.1' identified by 'vpay';
    grant all on $db.* to 'vpay'@'127.0.0.1';"
  mariadb --socket="$SOCK" -u "$ME" $db < src/schema.sql
done

export MONO_IOMAP=all
case "$1" in
  test)
    # A test that hangs has its threads' stacks printed after 4 minutes and is named and stopped after 5.
    ( sleep 240; pkill -QUIT -f testhost.net48 ) >/dev/null 2>&1 & WATCH=$!
    timeout 1200 xvfb-run -a -s "-screen 0 1600x1000x24" dotnet test tests/POUPDTVPAY.Tests --logger "console;verbosity=normal" \
      --blame-hang-timeout 5m --blame-hang-dump-type none
    kill $WATCH 2>/dev/null || true ;;
  start)
    dotnet build src -o build
    mono build/POUPDTVPAY.exe ;;
  *)
    echo "usage: bash run.sh test|start"; exit 2 ;;
esac
