#!/bin/bash
# start.sh - starts a stand-in for the Active Directory domain controller
# (OpenLDAP slapd with ad.schema and domain.ldif from this folder), for the
# project's tests and start command. Run as root; needs Debian packages
# slapd and ldap-utils. Listens on ldap://127.0.0.1:389/ (Mono's default
# domain is localhost:389). Anonymous binds can read the whole tree.
# Test admin: DN "CN=admin,DC=fastaudit,DC=test", password "secret".
# Running it again stops the previous instance and starts a fresh one.
set -u
HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
SUFFIX="DC=fastaudit,DC=test"
PIDFILE=/run/slapd/slapd.pid   # same pid file as Debian's own slapd

port_busy() { (exec 3<>/dev/tcp/127.0.0.1/389) 2>/dev/null; }

# Stop Debian's slapd (started at install) and any earlier run of this script.
service slapd stop >/dev/null 2>&1 || /etc/init.d/slapd stop >/dev/null 2>&1 || true
if [ -s "$PIDFILE" ]; then kill "$(cat "$PIDFILE")" 2>/dev/null || true; fi
for i in $(seq 50); do port_busy || break; sleep 0.2; done
if port_busy; then echo "port 389 is still in use by another program" >&2; exit 1; fi

TMP="$(mktemp -d)"
mkdir -p "$TMP/db" /run/slapd
cp "$HERE/ad.schema" "$TMP/ad.schema"
cat > "$TMP/slapd.conf" <<CONF
include /etc/ldap/schema/core.schema
include /etc/ldap/schema/cosine.schema
include /etc/ldap/schema/inetorgperson.schema
include $TMP/ad.schema
pidfile $PIDFILE
argsfile $TMP/slapd.args
modulepath /usr/lib/ldap
moduleload back_mdb
# everyone, anonymous too, can read everything (RootDSE, schema, tree)
access to * by * read

database mdb
maxsize 10485760
directory $TMP/db
suffix "$SUFFIX"
rootdn "CN=admin,$SUFFIX"
# test admin's password (plain text, test only)
rootpw secret
access to * by * read
CONF

slapadd -q -f "$TMP/slapd.conf" -l "$HERE/domain.ldif" || { echo "slapadd failed" >&2; exit 1; }
slapd -f "$TMP/slapd.conf" -h "ldap://127.0.0.1:389/" || { echo "slapd failed to start" >&2; exit 1; }

for i in $(seq 50); do
  if ldapsearch -x -H ldap://127.0.0.1 -b "" -s base namingContexts >/dev/null 2>&1; then
    echo "slapd running, pid $(cat "$PIDFILE"), folder $TMP"
    exit 0
  fi
  sleep 0.2
done
echo "slapd did not answer within 10 s" >&2
exit 1
