#!/bin/sh
# Starts the program: builds it if needed, installs the data folder on the first start, then
# runs it under Mono (MONO_IOMAP=all lets the code's backslash paths stay as they are).
set -e
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/src/bin/EstimatingLite.exe"
[ -f "$exe" ] || dotnet build "$here/src/EstimatingLite.vbproj" -c Debug -o "$here/src/bin" >/dev/null
[ -f "$HOME/.mono/registry/CurrentUser/software/zalvenex/values.xml" ] || "$here/install.sh" "$@"
cd "$here/src/bin"
MONO_IOMAP=all exec mono "$exe"
