#!/usr/bin/env bash
# Starts the browser (part 007) with the stand-in servers of stubs/ running on 127.0.0.1.
# Build first: bash tests/run.sh (or dotnet build pritevia.sln).
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
# Mono creates an X input-method context for each window; with a UI thread per page that races in Xlib and crashes
export MONO_WINFORMS_XIM_STYLE=disabled
server=$(ls stubs/Server/bin/Debug/net48/*.exe 2>/dev/null | head -n 1)
if [ -n "$server" ]; then mono "$server" & server_pid=$!; trap 'kill $server_pid 2>/dev/null' EXIT; sleep 1; fi
browser=$(ls 007_AlriTiamidalixpritevia/src/bin/Debug/net48/*.exe | head -n 1)
cd "$(dirname "$browser")"
if [ -n "${DISPLAY:-}" ]; then mono "$(basename "$browser")" "$@"; else xvfb-run -a -s "-screen 0 1280x1024x24" mono "$(basename "$browser")" "$@"; fi
