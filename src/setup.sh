#!/usr/bin/env bash
# Puts into place, where missing, what an installer would have made for the program: the registry
# keys under $HOME/.mono/registry (Mono's HKEY_CURRENT_USER) and the two Access databases, as
# SQLite files under $HOME/d/dradetro/Data (the OleDb stand-in maps d:\ there). Never overwrites.
set -e
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$HOME/.mono/registry/CurrentUser" "$HOME/d/dradetro/Data"
cp -rn "$here/registry/." "$HOME/.mono/registry/CurrentUser/"
for db in taltavia zhyocar; do
  [ -e "$HOME/d/dradetro/Data/$db.mdb" ] || sqlite3 "$HOME/d/dradetro/Data/$db.mdb" < "$here/$db.sql" >/dev/null
done
