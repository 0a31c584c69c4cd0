#!/bin/bash
# Builds SyroRex, creates its databases when missing and serves it on http://127.0.0.1:8080/
# (fastcgi-mono-server4 behind nginx). "./start.sh stop" stops what it started.
set -e
cd "$(dirname "$0")"
here=$PWD
run=/tmp/syrorex
fcgi=9081
stop() {
    [ -f $run/nginx.pid ] && kill "$(cat $run/nginx.pid)" 2>/dev/null || true
    pkill -f "fastcgi-mono-server4.exe /applications=/:$here/src " || true
    sleep 1
}
stop
[ "$1" = stop ] && exit 0
dotnet build src/SyroRex.vbproj -nologo -v q
mkdir -p src/Pictures src/Menus $run
for db in Restaurants aspnetdb; do
    [ -f src/App_Data/$db.sqlite ] || sqlite3 src/App_Data/$db.sqlite < src/App_Data/$db.sql > /dev/null
done
PATH="$here/stubs:$PATH" MONO_IOMAP=all setsid fastcgi-mono-server4 /applications=/:$here/src /socket=tcp:127.0.0.1:$fcgi \
    > $run/mono.log 2>&1 < /dev/null &
sed "s|@SRC@|$here/src|; s|@RUN@|$run|; s|@FCGI@|$fcgi|" nginx.conf > $run/nginx.conf
nginx -c $run/nginx.conf
for i in $(seq 120); do
    curl -sf -o /dev/null http://127.0.0.1:8080/Default.aspx && break
    sleep 1
done
echo "SyroRex answers on http://127.0.0.1:8080/"
