#!/bin/bash
# Sets up what lorvorio needs on Debian (Mono with Windows Forms, fonts, Xvfb, MariaDB loaded with
# db/), then builds and runs the tests (./run.sh test) or starts the program (./run.sh start).
set -e
cd "$(dirname "$0")"
packages="mono-devel libmono-system-windows-forms4.0-cil libgdiplus libmono-i18n-cjk4.0-cil fonts-arphic-uming xvfb xauth mariadb-server"
if ! dpkg -s $packages > /dev/null 2>&1; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $packages
fi
if ! mysqladmin ping > /dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    (mysqld_safe > /dev/null 2>&1 &)
    for i in $(seq 30); do mysqladmin ping > /dev/null 2>&1 && break; sleep 1; done
fi
mysql -e "use sqlspeechasr" 2> /dev/null || mysql < db/sqlspeechasr.sql
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
case "$1" in
    test)
        xvfb-run -a dotnet test tests ;;
    start)
        dotnet build src -v q --nologo
        if [ -n "$DISPLAY" ]; then exec mono src/bin/Debug/net48/lorvorio.exe; fi
        exec xvfb-run -a mono src/bin/Debug/net48/lorvorio.exe ;;
    *)
        echo "usage: $0 test|start" >&2; exit 2 ;;
esac
