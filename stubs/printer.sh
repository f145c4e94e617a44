#!/usr/bin/env bash
# Stand-in for a printer: a CUPS PDF printer (Debian's cups and printer-driver-cups-pdf), set as
# the default printer, so that the client's print preview and printing (xGrid.PrintGrid) work.
# The printed pages land as PDF files in the printing user's ~/PDF (root: /root/PDF).
set -e
if ! command -v cupsd >/dev/null || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq cups printer-driver-cups-pdf >/dev/null
fi
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
