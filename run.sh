#!/usr/bin/env bash
# Builds and starts the program. It creates the database from the shipped schema when it is missing.
# Usage: ./run.sh [LaserLink|TaxRight|ACA]   (the edition is kept in the database's Setting row)
set -e
cd "$(dirname "$0")"
dotnet build LanraNixTaxSoftwareView/LanraNixTaxSoftwareView.vbproj -nologo -v q
. ./stubs/env.sh
app=LanraNixTaxSoftwareView/bin/Debug/net48
[ -f "$app/TaxSoftware.db" ] || sqlite3 "$app/TaxSoftware.db" < "$app/Database/TaxSoftware.sql"
case "${1:-}" in
  LaserLink) sqlite3 "$app/TaxSoftware.db" "UPDATE Setting SET SoftwareId = 1;" ;;
  TaxRight)  sqlite3 "$app/TaxSoftware.db" "UPDATE Setting SET SoftwareId = 2;" ;;
  ACA)       sqlite3 "$app/TaxSoftware.db" "UPDATE Setting SET SoftwareId = 3;" ;;
esac
cd "$app" && exec mono LanraNixTaxSoftware.exe
