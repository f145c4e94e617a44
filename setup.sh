#!/usr/bin/env bash
# Installs what the build, the tests and the start need (Debian's Mono, Xvfb, CUPS with its PDF
# printer, a Chinese font, poppler), restores the NuGet packages and builds everything.
set -e
cd "$(dirname "$0")"
need=""
for p in mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-web-services4.0-cil \
         xvfb xauth fonts-droid-fallback cups printer-driver-cups-pdf poppler-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build tests/evnoRia.Tests.vbproj -c Release -nologo -v q
