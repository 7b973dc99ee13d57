#!/usr/bin/env bash
# The printer stand-in: Debian's CUPS with the cups-pdf printer as the default, so a printed page
# comes out as a PDF in ~/PDF. Needs the packages cups and printer-driver-cups-pdf.
set -eu
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_noopt.ppd -E 2>/dev/null
lpadmin -d PDF
