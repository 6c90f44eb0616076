#!/usr/bin/env bash
# Stand-in for Jw_cad, the Windows CAD program that runs external transforms (外部変形).
# Like Jw_cad it writes the pen colours into the registry, puts the drawing data beside the exe
# as jwc_temp.txt, runs "Stenkai.exe MODE" and reads back temp.txt, which it prints instead of
# drawing it.
# Usage: stubs/jwcad.sh MODE JWC_TEMP_FILE    (STENKAI_DIR: the built exe's folder)
set -eu
mode=$1
input=$2
here=$(cd "$(dirname "$0")" && pwd)
exe_dir=${STENKAI_DIR:-$here/../src/bin/Debug/net48}

# Pen colours Color00 to Color09 (decimal Win32 colours) under HKCU\Software\Jw_cad\jw_win\Pen,
# in Mono's registry store.
pen="$HOME/.mono/registry/CurrentUser/software/jw_cad/jw_win/pen"
mkdir -p "$pen"
{
  echo "<values>"
  i=0
  for colour in 16777215 12632256 8421631 8454016 16744576 16744703 8454143 16777088 14737632 4227327; do
    echo "<value name=\"Color0$i\" type=\"string\">$colour</value>"
    i=$((i + 1))
  done
  echo "</values>"
} > "$pen/values.xml"

cp "$input" "$exe_dir/jwc_temp.txt"
rm -f "$exe_dir/temp.txt"

if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  sleep 2
fi

(cd "$exe_dir" && MONO_IOMAP=all mono Stenkai.exe "$mode") || true

if [ -f "$exe_dir/temp.txt" ]; then
  cat "$exe_dir/temp.txt"
else
  echo "(no temp.txt: nothing to draw)"
fi
