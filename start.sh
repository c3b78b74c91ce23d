#!/bin/sh
# Starts the program under Mono with the stand-ins from stubs/: the Windows tools on PATH and in the
# program's folder, the registry key that Register writes to, and the license server stand-in,
# which is stopped again when the program ends.
root=$(cd "$(dirname "$0")" && pwd)
app="$root/src/bin/Debug/net48"
export PATH="$root/stubs/tools:$PATH" MONO_IOMAP=all
cp "$root/stubs/tools/ConfigService.exe" "$app/"
mkdir -p "/etc/mono/registry/LocalMachine/system/currentcontrolset/control/session manager/environment"
cd "$app" || exit 1
cmd.exe /c net start sstlm
mono Install.exe "$@"
status=$?
cmd.exe /c net stop sstlm
exit $status
