#!/bin/bash
# Builds and starts the program under Mono (in a virtual X display when there is none), with the
# stand-in web site (stubs/site) running as its HTTP proxy: Mono trusts the site's CA through a
# fresh trust store, http_proxy points at the site, and the site ends when the program exits.
set -e
cd "$(dirname "$0")"
export PATH="$PWD/stubs/shutdown:$PATH"  # the stand-in shutdown: no run powers the machine off
dotnet build src -nologo -v q
dotnet build stubs/site -nologo -v q
export MONO_IOMAP=all LANG=C.UTF-8
WORK=$(mktemp -d)
PORT=${SITE_PORT:-$(python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')}
mono stubs/site/bin/Debug/net48/Site.exe "$PORT" "$WORK" $$ > "$WORK/site.log" 2>&1 &
SITE=$!
trap 'kill $SITE 2>/dev/null; rm -rf "$WORK"' EXIT
for i in $(seq 100); do grep -q '^ready' "$WORK/site.log" && break; kill -0 $SITE || { cat "$WORK/site.log"; exit 1; }; sleep 0.2; done
export XDG_CONFIG_HOME="$WORK/config"
mkdir -p "$XDG_CONFIG_HOME/.mono/new-certs/Trust"
cp "$WORK/ca.crt" "$XDG_CONFIG_HOME/.mono/new-certs/Trust/$(openssl x509 -hash -noout -in "$WORK/ca.crt").0"
export http_proxy="http://127.0.0.1:$PORT"
cd src/bin/Debug/net48
if [ -z "$DISPLAY" ]; then xvfb-run -a -s "-screen 0 1280x1024x24" mono GetAlibaba.exe; else mono GetAlibaba.exe; fi
