#!/usr/bin/env bash
# Printer stand-in: CUPS with the cups-pdf printer, which turns each print job into a PDF file in
# ~/PDF/. Starts cupsd when it is not running and makes the cups-pdf printer "PDF" the default.
# Needs the Debian packages cups and printer-driver-cups-pdf.
set -e
pgrep -x cupsd > /dev/null || cupsd
for i in $(seq 50); do lpstat -r > /dev/null 2>&1 && break; sleep 0.2; done
lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
