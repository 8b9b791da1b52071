#!/usr/bin/env bash
# Printer stand-in for a machine without one: starts the CUPS scheduler (Debian packages cups and
# printer-driver-cups-pdf) where it is not running and makes the cups-pdf queue "PDF" the default
# printer. The program prints through Mono's System.Drawing printing, which goes to CUPS; each job
# lands as a PDF file in cups-pdf's output folder (Debian default ${HOME}/PDF of the printing user,
# so /root/PDF when run as root).
set -euo pipefail
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  mkdir -p /run/cups
  cupsd
  for _ in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
lpadmin -d PDF
lpstat -d
