#!/usr/bin/env bash
# ./run.sh test : cài phần còn thiếu, chạy MariaDB, build và chạy các test.
# ./run.sh start: như trên rồi mở chương trình (cơ sở dữ liệu S06DinhLuong).
set -e
export PATH="$PATH:/usr/sbin"
cd "$(dirname "$0")"
PORT=3307 DATA=/var/tmp/s06dinhluong-mariadb
need=""
command -v mono >/dev/null || need="$need mono-complete"
command -v xvfb-run >/dev/null || need="$need xvfb"
command -v mariadbd >/dev/null || need="$need mariadb-server"
if [ -n "$need" ]; then apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null; fi
sql() { mariadb -h127.0.0.1 -P$PORT -uroot "$@"; }
if ! sql -e 'select 1' >/dev/null 2>&1; then
  [ -d $DATA/mysql ] || mariadb-install-db --user=root --datadir=$DATA --auth-root-authentication-method=normal >/dev/null
  (mariadbd --user=root --datadir=$DATA --socket=$DATA/sock --port=$PORT --bind-address=127.0.0.1 >$DATA.log 2>&1 &)
  for i in $(seq 60); do sql -e 'select 1' >/dev/null 2>&1 && break; sleep 1; done
fi
load() { sql -e "create database if not exists $1 character set utf8mb4"; sql $1 < db/S06DinhLuong.sql; }
export MONO_IOMAP=all
if [ "$1" = start ]; then
  load S06DinhLuong
  dotnet build src/S06DinhLuong.vbproj -v q -nologo
  exe=src/bin/Debug/net48/S06DinhLuong.exe
  if [ -n "$DISPLAY" ]; then mono $exe; else xvfb-run -a mono $exe; fi
else
  sql -e 'drop database if exists S06DinhLuong_Test'; load S06DinhLuong_Test
  dotnet build tests/S06DinhLuong.Tests.vbproj -v q -nologo
  xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
    tests/bin/Debug/net48/S06DinhLuong.Tests.dll -parallel none
fi
