#!/usr/bin/env bash
# Starts the program under Mono, preparing what Windows would have (see the README). Given a
# command, runs that instead of the program, in the same prepared setting (test.sh does).
set -e
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/src/bin/Debug/net48/timer.exe"
[ -f "$exe" ] || dotnet build "$here/src/timer.vbproj"
# The profile's "JSON" is its "json" folder on Windows, where paths ignore case.
profile="$HOME/Islamic Quotes"
mkdir -p "$profile/json" "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
[ -e "$profile/JSON" ] || ln -s json "$profile/JSON"
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  Xvfb :99 -screen 0 1280x800x24 >/dev/null 2>&1 &
  sleep 2
  XDG_CONFIG_HOME="$here/stubs" lxpanel --profile tray >/dev/null 2>&1 &
fi
export MONO_IOMAP=all
grep -qs '^ *[0-9]' /proc/asound/cards || export ALSA_CONFIG_PATH="$here/stubs/alsa-null.conf"
[ $# -gt 0 ] || set -- mono "$exe"
exec "$@"
