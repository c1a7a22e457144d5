#!/bin/sh
# STAND-IN for the installer of the CALLANIA Winlink software, which this machine lacks: copies the
# stand-in install stubs/winlink to a working folder outside the checkout (the first argument, or
# $HOME/callania_sw) and records that folder as HKEY_LOCAL_MACHINE\SOFTWARE\CALLANIA\Winlink,
# value InstallPath, in Mono's file registry, where BrimeTor's init_app reads it.
set -e
here=$(cd "$(dirname "$0")" && pwd)
target=${1:-$HOME/callania_sw}
mkdir -p "$target"
cp -R "$here/winlink/." "$target/"
key=/etc/mono/registry/LocalMachine/software/callania/winlink
mkdir -p "$key"
printf '<values>\n<value name="InstallPath"\ntype="string">%s</value>\n</values>\n' "$target" > "$key/values.xml"
echo "Winlink stand-in installed in $target"
