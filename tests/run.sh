#!/bin/bash
# Builds everything and runs the tests under a virtual display, with the stand-in domain
# controller that the directory tests read (stubs/ldap). Run as root.
set -e
cd "$(dirname "$0")/.."
bash stubs/ldap/start.sh
dotnet build -nologo FastAudit.sln
xvfb-run -a dotnet test --no-build --blame-hang-timeout 2m FastAudit.sln
