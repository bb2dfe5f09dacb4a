#!/usr/bin/env bash
# Printer stand-in: CUPS with its PDF printer (printer-driver-cups-pdf) as the default destination,
# so that File > Print Preview and Print find a printer; printed pages land as PDF in ~/PDF.
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF
