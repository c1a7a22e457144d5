#!/bin/sh
# Starts BrimeTor on this machine with the stand-ins it needs: installs the Winlink stand-in (once),
# starts the stand-in web server and reaches it through http_proxy, puts the notepad.exe and
# explorer.exe stand-ins on PATH, and runs BrimeTor.exe under Mono (inside xvfb-run when there is
# no display). Set web=0 to start without the web stand-in.
set -e
here=$(cd "$(dirname "$0")" && pwd)
top=$(dirname "$here")
port=${port:-8765}
dotnet build "$top/src/BrimeTor.vbproj" -nologo -v q
dotnet build "$here/webserver/WebStandIn.vbproj" -nologo -v q
[ -d "${WINLINK_DIR:-$HOME/callania_sw}" ] || "$here/install-winlink.sh" "${WINLINK_DIR:-$HOME/callania_sw}"
if [ "${web:-1}" != 0 ]; then
  mono "$here/webserver/bin/Debug/net48/WebStandIn.exe" "$port" "$here/webserver/www" &
  server=$!
  trap 'kill $server' EXIT
fi
export MONO_IOMAP=all http_proxy=http://127.0.0.1:$port PATH="$here/windows:$PATH"
cd "$top/src/bin/Debug/net48"
if [ -n "$DISPLAY" ]; then mono BrimeTor.exe; else xvfb-run -a mono BrimeTor.exe; fi
