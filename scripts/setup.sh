#!/usr/bin/env bash
# Installs what the suite needs on Debian (Mono, Xvfb, Firebird 3 with SYSDBA/masterkey,
# CUPS with the cups-pdf queue) and builds all parts. Run as root from the project's root.
set -e
cd "$(dirname "$0")/.."
export DEBIAN_FRONTEND=noninteractive
need=""
for p in mono-complete xvfb firebird3.0-server firebird3.0-utils cups cups-pdf imagemagick xdotool poppler-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -q
  for q in new_password first_install; do
    echo "firebird3.0-server shared/firebird/sysdba_password/$q password masterkey" | debconf-set-selections
  done
  echo "firebird3.0-server shared/firebird/enabled boolean true" | debconf-set-selections
  apt-get install -y -q $need
fi
bash scripts/services.sh
dotnet build WelviRexSuite.slnx -v q -nologo
