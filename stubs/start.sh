#!/bin/bash
# Starts one part of the order form as the 20-20 design program would start the report, on this
# machine: prepares ROOT (default ./run) with prepare.sh, then runs the part under Mono with the
# Windows folders pointed into ROOT and ACTIVE_DESIGN naming the design (default: the sample).
# Usage: stubs/start.sh ZalriVik|ValleVik
set -e
cd "$(dirname "$0")/.."
ROOT=${ROOT:-$PWD/run}
export ACTIVE_DESIGN=${ACTIVE_DESIGN:-$PWD/stubs/sample/Kitchen1.xml}
bash stubs/prepare.sh "$ROOT" 002_ValleVik/src/bin/Debug/net48
export LANG=en_US.UTF-8 MONO_IOMAP=all ProgramFiles="$ROOT/ProgramFiles" ProgramData="$ROOT/ProgramData" USERPROFILE="$ROOT/User"
case "$1" in
  ZalriVik) exec mono 001_ZalriVik/src/bin/Debug/net48/ZalriVik.exe \
              "DesignName=$(sed -n 's:.*<Document><FileName>\([^<]*\)<.*:\1:p' "$ACTIVE_DESIGN")" ;;
  ValleVik) exec mono 002_ValleVik/src/bin/Debug/net48/ValleVik.exe ;;
  *) echo "usage: $0 ZalriVik|ValleVik" >&2; exit 2 ;;
esac
