#!/bin/bash
# Starts the stand-ins (the domain controller, the vendor's site and an audited Windows PC's
# registry, all in stubs/) and then the program with them. Run as root, under X.
set -e
cd "$(dirname "$0")"
dotnet build -v q -nologo FastAuditUI/src/FastAuditUI.vbproj
bash stubs/ldap/start.sh
python3 stubs/update-server/server.py 8642 &
trap 'kill $!' EXIT
# The program runs from a copy, with the directory setting pointed at the stand-in and a copy of
# the registry store, since Mono writes into it. The copy's folder stays the same, since Mono
# keeps the saved settings by the program's path.
RUN=${TMPDIR:-/tmp}/fastaudit-run
rm -rf "$RUN"
mkdir -p "$RUN"
cp -r FastAuditUI/src/bin/Debug/net48/. "$RUN"
cp -r stubs/registry "$RUN/registry"
sed -i '/name="LdapPrefix"/,/<\/setting>/s|<value */>|<value>localhost/</value>|' "$RUN/FastAuditUI.exe.config"
cd "$RUN"
MONO_REGISTRY_PATH="$RUN/registry" http_proxy=http://127.0.0.1:8642 mono FastAuditUI.exe
