#!/usr/bin/env bash
# Stand-in for the mouse-software suite that LOFIX restarts (the suite itself is not here).
#   suite.sh start [NAME...]  runs the suite's processes (all three by default): copies of sleep under their names
#   suite.sh lay 9|8 [DIR]    lays the 9.x or 8.x executable where Mono looks for it: the literal Windows
#                             path as a file in DIR (the program's working directory, default .) and a
#                             script at that path turned into a Unix one, which runs "suite.sh start"
#   suite.sh clear [DIR]      ends the processes and takes all of it away again
set -e
bin=/tmp/lofix-suite
win9='C:\Program Files\Logitech\LogiOptions\LogiOptions.exe'
win8='C:\ProgramData\Logishrd\LogiOptions\Software\Current\LogiOptionsUI.exe'
case $1 in
  start)
    shift; [ $# -gt 0 ] || set -- LogiOverlay LogiOptions LogiOptionsMgr
    mkdir -p $bin
    for name; do
      [ -x "$bin/$name" ] || cp "$(command -v sleep)" "$bin/$name"
      setsid "$bin/$name" infinity </dev/null >/dev/null 2>&1 &
    done ;;
  lay)
    win=$win9; [ "$2" = 8 ] && win=$win8
    : > "${3:-.}/$win"
    unix=${win#C:}; unix=${unix//\\//}
    mkdir -p "$(dirname "$unix")"
    printf '#!/bin/sh\nexec bash %q start\n' "$(realpath "$0")" > "$unix"
    chmod +x "$unix" ;;
  clear)
    pkill -x 'LogiOverlay|LogiOptions|LogiOptionsMgr' || true
    rm -rf "${2:-.}/$win9" "${2:-.}/$win8" "/Program Files/Logitech" /ProgramData/Logishrd $bin ;;
esac
