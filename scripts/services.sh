#!/bin/bash
# Starts what the program and the tests need on this machine: MariaDB (database created and
# filled from db/schema.sql and db/sample.sql the first time), CUPS with the cups-pdf queue
# "PDF" as the default printer. Safe to run again.
set -e
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
if ! mariadb-admin ping >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:root /run/mysqld
    setsid mariadbd --user=mysql >/tmp/mariadbd.log 2>&1 < /dev/null &
    for i in $(seq 1 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
if ! mariadb -N -e "SHOW DATABASES LIKE 'miterio'" | grep -q miterio; then
    mariadb -e "CREATE DATABASE miterio CHARACTER SET utf8mb4;
        CREATE USER IF NOT EXISTS 'miterio'@'localhost' IDENTIFIED BY 'miterio';
        CREATE USER IF NOT EXISTS 'miterio'@'127.0.0.1' IDENTIFIED BY 'miterio';
        GRANT ALL ON miterio.* TO 'miterio'@'localhost';
        GRANT ALL ON miterio.* TO 'miterio'@'127.0.0.1';
        CREATE DATABASE IF NOT EXISTS miterio_test CHARACTER SET utf8mb4;
        GRANT ALL ON miterio_test.* TO 'miterio'@'localhost';
        GRANT ALL ON miterio_test.* TO 'miterio'@'127.0.0.1';"
    mariadb --default-character-set=utf8mb4 miterio < "$ROOT/db/schema.sql"
    mariadb --default-character-set=utf8mb4 miterio < "$ROOT/db/sample.sql"
fi
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    setsid /usr/sbin/cupsd -f >/tmp/cupsd.log 2>&1 < /dev/null &
    for i in $(seq 1 40); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
lpadmin -d PDF
