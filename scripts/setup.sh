#!/usr/bin/env bash
# Installs the Debian packages that building, testing and running both programs need.
# Safe to run again: it does nothing when all of them are already there.
set -euo pipefail
packages="mono-runtime libmono-system-windows-forms4.0-cil libmono-i18n-cjk4.0-cil libmono-system-xml-linq4.0-cil mono-devel xvfb xauth xdotool fonts-ipafont-gothic gcc"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $packages
fi
command -v dotnet >/dev/null || { echo "setup.sh: the .NET SDK (dotnet) is needed" >&2; exit 1; }
