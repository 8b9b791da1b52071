#!/usr/bin/env bash
# Starts VCModul under Mono, as an installer would leave it: where the data folder lacks
# FirmwareDB.mdb or Daten.mdb, they are first made from the shipped schema (004_VCModul/db/*.sql).
# Uses the display in $DISPLAY, or Xvfb when there is none. Arguments are passed to the program
# (e.g. CONNECT 127.0.0.1:4001).
set -euo pipefail
root="$(cd "$(dirname "$0")/.." && pwd)"
exe="$root/004_VCModul/src/bin/Debug/net48/VCModul.exe"
[ -f "$exe" ] || dotnet build "$root/004_VCModul/src/VCModul.vbproj" -v q -nologo
# Mono gives CommonApplicationData as /usr/share; the program adds MIROZO/<assembly name>.
data="${VCMODUL_DATADIR:-/usr/share/MIROZO/VCModul}"
mkdir -p "$data"
for db in FirmwareDB Daten; do
  if [ ! -f "$data/$db.mdb" ]; then
    sqlite3 "$data/$db.mdb" < "$root/004_VCModul/db/$db.sql"
  fi
done
# The PDF template, a data file and the approval texts, where the program looks for them (MIROZO\Global ...).
mirozo="$(dirname "$data")"
mkdir -p "$mirozo/Global/Vorlagen" "$mirozo/PDF-Ausdrucke/MWSEich_Protokolle/XML" "$mirozo/PDF-Ausdrucke/Export_Protokolle"
cp -n "$root/004_VCModul/src/Vorlagen/Betriebsdatenblatt.xml" "$mirozo/Global/Vorlagen/"
cp -n "$root/004_VCModul/src/Vorlagen/Zulassung.ini" "$mirozo/Global/"
cp -n "$root/004_VCModul/src/Vorlagen/210444_KMU-C_20221117_Eich.xml" "$mirozo/PDF-Ausdrucke/MWSEich_Protokolle/XML/"
export MONO_IOMAP=all
# Files the program shows outside itself (help, saved log, PDF) go to the desktop opener stand-in.
export PATH="$root/stubs/DesktopOpen:$PATH"
# The program writes and reads dates and numbers in the German form (dd.MM.yyyy) its users run it in.
export LANG="${VCMODUL_LANG:-de_DE.UTF-8}"
cd "$(dirname "$exe")"
if [ -n "${DISPLAY:-}" ]; then
  exec mono --debug "$exe" "$@"
else
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono --debug "$exe" "$@"
fi
