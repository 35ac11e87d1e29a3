#!/bin/sh
# Lays the shipped schema (src/Data/*.sql, SQLite) into a data folder and writes, for this user,
# Mono's registry values HKCU\Software\ZalveNex\Path FullPath (the folder, with a trailing "/")
# and HKCU\Software\ZalveNex Estimate-Lite (the estimate DB). It never writes the registration ID.
# Usage: ./install.sh [data folder]   (default: $HOME/ZalveNex)
set -e
here=$(cd "$(dirname "$0")" && pwd)
dir=${1:-$HOME/ZalveNex}
mkdir -p "$dir"
dir=$(cd "$dir" && pwd)/
[ -f "${dir}sosdft.mdb" ] || sqlite3 "${dir}sosdft.mdb" < "$here/src/Data/sosdft.sql"
[ -f "${dir}Default.est" ] || sqlite3 "${dir}Default.est" < "$here/src/Data/items.sql"
if [ ! -f "${dir}estimate.mdb" ]; then
  sqlite3 "${dir}estimate.mdb" < "$here/src/Data/estimate.sql"
  sqlite3 "${dir}estimate.mdb" "INSERT INTO defaults (FileName, Path) VALUES ('Default.est', '${dir}Default.est');"
fi
reg="$HOME/.mono/registry/CurrentUser/software/zalvenex"
mkdir -p "$reg/path"
printf '<values>\n<value name="FullPath"\ntype="string">%s</value>\n</values>\n' "$dir" > "$reg/path/values.xml"
printf '<values>\n<value name="Estimate-Lite"\ntype="string">%s</value>\n</values>\n' "${dir}estimate.mdb" > "$reg/values.xml"
echo "Installed to $dir"
