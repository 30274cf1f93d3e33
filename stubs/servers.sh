#!/usr/bin/env bash
# Runs a command beside the stand-in servers, both on 127.0.0.1, and stops them after it:
# - FTP server: Debian's python3-pyftpdlib on port 2121, user FTP_USER, password FTP_PASSWORD,
#   writable root stubs/ftp (kept between runs) holding the Nations folder;
# - web server: Python's http.server on port 8765, serving stubs/www (a blank placeholder flag).
# src/App.config points the program at both. Without a display it starts Xvfb.
# Usage: bash stubs/servers.sh COMMAND [ARGS...]
set -u
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$here/ftp/Nations"
pids=()
trap 'kill "${pids[@]}" 2>/dev/null' EXIT
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$here/ftp" -u FTP_USER -P FTP_PASSWORD >/dev/null 2>&1 & pids+=($!)
/usr/bin/python3 -m http.server 8765 --bind 127.0.0.1 --directory "$here/www" >/dev/null 2>&1 & pids+=($!)
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 & pids+=($!)
  export DISPLAY=:99
  for _ in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.2; done
fi
for port in 2121 8765; do
  for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
done
"$@"
