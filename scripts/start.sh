#!/usr/bin/env bash
# Starts a program of the suite as a user does: `start.sh [WelviRex|PriviZo|WelviRexDatensicherung]`
# (003 main program, the default; 001 launcher and updater; 002 backup). It builds what is missing.
# When nothing is installed yet (no StartPath in the user's registry), the installer stand-in
# installs into $WELVIREX_DIR (default /opt/WelviRex). Then it starts Firebird, CUPS and Xvfb
# (scripts/services.sh), copies the builds of all three programs (with WinSCP.com / WinSCP.exe)
# into the install folder and starts the program there under Mono in German (LANG=de_DE.UTF-8:
# Mono's own culture data, no system locale needed), with the schtasks stand-in (stubs/Schtasks)
# on PATH; the web stand-in (stubs/WebServer, port $WEB_PORT, default 8089) is used through
# http_proxy when it runs. Further arguments go to the program.
set -e
cd "$(dirname "$0")/.."
prog=WelviRex
case "$1" in WelviRex|PriviZo|WelviRexDatensicherung) prog=$1; shift;; esac
progs="001_PriviZo/src/PriviZo 002_WelviRexDatensicherung/src/WelviRexDatensicherung 003_WelviRex/src/WelviRex"
for p in $progs stubs/Installer/Installer stubs/Schtasks/Schtasks; do
  [ -n "$(find ${p%/*}/bin/Debug/net48 -iname ${p##*/}.exe 2>/dev/null)" ] ||
    flock /tmp/build.lock dotnet build $p.vbproj -nologo -v q
done
setup=stubs/Installer/bin/Debug/net48/Installer.exe
tasks=stubs/Schtasks/bin/Debug/net48
reg=$HOME/.mono/registry/CurrentUser/software/norsania/welvirex/vervalkeys/values.xml
dir=$(tr '\n' ' ' 2>/dev/null < "$reg" | grep -o 'name="StartPath"[^>]*>[^<]*' | sed 's/.*>//' || true)
if [ -z "$dir" ]; then
  dir=${WELVIREX_DIR:-/opt/WelviRex}
  mono $setup "$dir"
fi
bash scripts/services.sh
for p in $progs; do cp -ru ${p%/*}/bin/Debug/net48/* "$dir"; done
install -m 755 $tasks/schtasks.exe $tasks/schtasks
export DISPLAY=${DISPLAY:-:99} MONO_IOMAP=all LANG=de_DE.UTF-8 PATH=$PWD/$tasks:$PATH
unset LC_ALL
if (exec 3<>/dev/tcp/127.0.0.1/${WEB_PORT:-8089}) 2>/dev/null; then
  export http_proxy=http://localhost:${WEB_PORT:-8089}/
fi
cd "$dir"
exec mono $prog.exe "$@"
