#!/bin/bash
# Starts the program as its installer leaves it: the database made from the shipped schema
# where it does not exist yet, and AppPath and DBPath in Mono's registry, where
# RegistrationModule reads them. The database lives in $SEFA_DATA (default
# ~/.local/share/SEFA). Needs a display (DISPLAY) and a Release build (built if missing).
set -e
here=$(cd "$(dirname "$0")" && pwd)
app="$here/src/bin/Release/net48/"
[ -f "$app/SEFA.exe" ] || dotnet build "$here/src/SEFA.vbproj" -c Release
data="${SEFA_DATA:-$HOME/.local/share/SEFA}/"
mkdir -p "$data"
db="$data$(cat "$app/Data/Data.config")"
[ -f "$db" ] || sqlite3 "$db" < "$app/Data/schema.sql"

# Mono keeps HKEY_CURRENT_USER\Software\SEFA in this file; values the program wrote itself
# (the trial's AppDate) stay.
reg="$HOME/.mono/registry/CurrentUser/software/sefa"
mkdir -p "$reg"
[ -f "$reg/values.xml" ] || echo '<values></values>' > "$reg/values.xml"
sed -z -i -e 's#<value name="\(AppPath\|DBPath\)"[^<]*</value>##g' \
    -e "s#<values>#<values><value name=\"AppPath\" type=\"string\">$app</value><value name=\"DBPath\" type=\"string\">$data</value>#" \
    "$reg/values.xml"

cd "$app"
MONO_IOMAP=all exec mono SEFA.exe
