#!/usr/bin/env bash
# Installs what a fresh Debian machine lacks to build, test and run the system (NuGet restores by itself).
set -e
need=""
for p in mono-devel libmono-system-windows-forms4.0-cil xvfb xauth mariadb-server cups-daemon cups-client gss-ntlmssp; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need
fi
