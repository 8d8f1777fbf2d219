#!/usr/bin/env bash
# Starts MelnoRex (built with `dotnet build MelnoRex.sln`) with the stand-ins it needs: the web
# server that plays the product's sites on a free loopback port, which http_proxy points at,
# MONO_IOMAP for the program's "\" paths, and DISPLAY (:99 unless set). Arguments go to MelnoRex.
here=$(cd "$(dirname "$0")" && pwd)
bin=bin/Debug/net48
log=$(mktemp)
mono "$here/stubs/WebServer/$bin/WebServer.exe" 0 "$here/stubs/www" >"$log" &
server=$!
trap 'kill $server $program 2>/dev/null; rm -f "$log"' EXIT
trap 'exit 1' INT TERM
until line=$(head -n 1 "$log") && [ -n "$line" ]; do sleep 0.1; done
export http_proxy=http://127.0.0.1:${line##*:} MONO_IOMAP=all DISPLAY=${DISPLAY:-:99}
mono "$here/MelnoRex/src/$bin/MelnoRex.exe" "$@" &
program=$!
wait $program
