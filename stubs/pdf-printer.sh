#!/usr/bin/env bash
# Stand-in for a real printer: a PDF printer from Debian's cups and printer-driver-cups-pdf.
# It installs them, starts cupsd and adds the default queue PDF; printed pages land in ~/PDF/.
# Run as root.
set -e
if ! command -v lpadmin >/dev/null || [ ! -e /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq cups printer-driver-cups-pdf >/dev/null
fi
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 30); do lpstat -r 2>/dev/null | grep -q "scheduler is running" && break; sleep 1; done
lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
