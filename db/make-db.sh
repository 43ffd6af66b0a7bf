#!/usr/bin/env bash
# Makes a fresh stand-in database <dir>/<catalog>.db from db/ (schema, seed data, stored procedures).
# Usage: bash db/make-db.sh <dir> <catalog>   (after `dotnet build ObneZo.slnx`)
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
dir=$(mkdir -p "$1" && cd "$1" && pwd)
catalog=$2
if [ -e "$dir/$catalog.db" ]; then echo "$dir/$catalog.db is there already"; exit 0; fi
dll=$(ls "$here"/../stubs/SqlServer/bin/*/Microsoft.Data.SqlClient.dll | head -1)
OBNEZO_DB_DIR="$dir" OBNEZO_DB_SCHEMA="$here" csharp -r:"$dll" -e \
  "using (var c = new Microsoft.Data.SqlClient.SqlConnection(\"Initial Catalog=$catalog\")) c.Open();"
echo "made $dir/$catalog.db"
