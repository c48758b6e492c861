#!/usr/bin/env bash
# Starts Firebird (SYSDBA / masterkey on localhost:3050), CUPS with its PDF queue as the
# default printer, and Xvfb on :99 when no display is set.
fbok() { echo "CREATE DATABASE 'localhost:/tmp/fbcheck_$$.fdb' user 'SYSDBA' password 'masterkey'; DROP DATABASE;" | isql-fb -q >/dev/null 2>&1; }
/etc/init.d/firebird3.0 start >/dev/null 2>&1 || true
sleep 1
if ! fbok; then
  /etc/init.d/firebird3.0 stop >/dev/null 2>&1 || true
  pkill -f fbguard; pkill -f firebird; sleep 1
  echo "CREATE OR ALTER USER SYSDBA PASSWORD 'masterkey' USING PLUGIN Srp; commit;" \
    | isql-fb -q -user SYSDBA /var/lib/firebird/3.0/system/security3.fdb
  chown firebird:firebird /var/lib/firebird/3.0/system/security3.fdb
  /etc/init.d/firebird3.0 start >/dev/null
  sleep 1
fi
/etc/init.d/cups start >/dev/null 2>&1 || cupsd
for i in 1 2 3 4 5; do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null || lpadmin -p PDF -E -v cups-pdf:/ -m raw
lpadmin -d PDF >/dev/null 2>&1 || true
if [ -z "$DISPLAY" ] && ! pgrep -f "Xvfb :99" >/dev/null; then
  Xvfb :99 -screen 0 1600x1000x24 >/dev/null 2>&1 &
  sleep 1
fi
exit 0
