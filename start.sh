#!/usr/bin/env bash
# Starts the program under Mono with the stand-ins of stubs/ (see README.md). Builds it first
# when it has not been built.
set -euo pipefail
cd "$(dirname "$0")"
exe=src/bin/Debug/net48/WindowsApplication1.exe
[ -f "$exe" ] && [ -f stubs/bin/windrive.so ] || { bash stubs/build.sh; dotnet build src -v q -nologo; }
. stubs/env.sh
# The catalogue setting points at the stand-in pictures in stubs/img_dl/.
sed -i "s|<value>[^<]*img_dl/</value>|<value>$CATALOGUE_FOLDER</value>|" "$exe.config"
cd "$WINDRIVE_ROOT"
with_stubs mono "$OLDPWD/$exe" "$@"
