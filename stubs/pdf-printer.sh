#!/usr/bin/env bash
# Printer stand-in: sets up a PDF printer (CUPS with the cups-pdf driver) in place of a real
# printer, starts it and makes it the default. Printed reports land as PDF files in ~/PDF/.
set -e
DEBIAN_FRONTEND=noninteractive apt-get install -y -q cups printer-driver-cups-pdf
pgrep -x cupsd >/dev/null || cupsd
lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
