#!/usr/bin/env bash
# Starts 003 WelviRex as a user does. When nothing is installed yet (no StartPath in the user's
# registry), the installer stand-in installs it into $WELVIREX_DIR (default /opt/WelviRex). Then it
# starts Firebird, CUPS and Xvfb (scripts/services.sh), copies the built program into the install
# folder and starts it under Mono in German (LANG=de_DE.UTF-8: Mono's own culture data, no system
# locale needed), with the schtasks stand-in (stubs/Schtasks) on PATH; the web stand-in
# (stubs/WebServer, port $WEB_PORT, default 8089) is used through http_proxy when it runs. Extra
# arguments go to WelviRex.exe.
set -e
cd "$(dirname "$0")/.."
bin=003_WelviRex/src/bin/Debug/net48
setup=stubs/Installer/bin/Debug/net48/Installer.exe
tasks=stubs/Schtasks/bin/Debug/net48
if [ ! -f $bin/WelviRex.exe ] || [ ! -f $setup ] || [ ! -f $tasks/schtasks.exe ]; then
  flock /tmp/build.lock dotnet build 003_WelviRex/src/WelviRex.vbproj -nologo -v q
  flock /tmp/build.lock dotnet build stubs/Installer/Installer.vbproj -nologo -v q
  flock /tmp/build.lock dotnet build stubs/Schtasks/Schtasks.vbproj -nologo -v q
fi
reg=$HOME/.mono/registry/CurrentUser/software/norsania/welvirex/vervalkeys/values.xml
dir=$(tr '\n' ' ' 2>/dev/null < "$reg" | grep -o 'name="StartPath"[^>]*>[^<]*' | sed 's/.*>//' || true)
if [ -z "$dir" ]; then
  dir=${WELVIREX_DIR:-/opt/WelviRex}
  mono $setup "$dir"
fi
bash scripts/services.sh
cp -ru $bin/* "$dir"
install -m 755 $tasks/schtasks.exe $tasks/schtasks
export DISPLAY=${DISPLAY:-:99} MONO_IOMAP=all LANG=de_DE.UTF-8 PATH=$PWD/$tasks:$PATH
unset LC_ALL
if (exec 3<>/dev/tcp/127.0.0.1/${WEB_PORT:-8089}) 2>/dev/null; then
  export http_proxy=http://localhost:${WEB_PORT:-8089}/
fi
cd "$dir"
exec mono WelviRex.exe "$@"
