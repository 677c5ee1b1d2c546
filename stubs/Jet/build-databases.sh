#!/bin/sh
# Stand-in for the Jet databases: builds the SQLite files that stand in for Real.<culture>.mdb and
# ObvivelInsulation.<culture>.mdb (cs-CZ, en-US) from the SQL beside this script, with the sqlite3
# CLI. The files keep the .mdb names the program opens but are SQLite, not Jet.
# Usage: build-databases.sh [output folder, default: current folder]
set -eu
here=$(cd "$(dirname "$0")" && pwd)
out=${1:-.}
mkdir -p "$out"
for culture in cs-CZ en-US; do
    for db in Real ObvivelInsulation; do
        rm -f "$out/$db.$culture.mdb"
        cat "$here/$db.sql" "$here/$db.$culture.sql" | sqlite3 "$out/$db.$culture.mdb"
    done
done
