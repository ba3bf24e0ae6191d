#!/bin/sh
# Starts the SQL Server stand-in: run.sh <data folder> [tcp port, default 14330]
cd "$(dirname "$0")" || exit 1
mkdir -p classes && javac -encoding UTF-8 -Xlint:-path -d classes -cp /usr/share/java/h2.jar SqlServer.java TSql.java || exit 1
exec java -cp classes:/usr/share/java/h2.jar SqlServer "$@"
