#!/bin/sh
# The printer for Print Screen Image and Page Setup: starts CUPS (Debian's cups) if it is not
# running and makes its PDF printer (printer-driver-cups-pdf) the default. Printed pages land
# as PDF files in ~/PDF (or /var/spool/cups-pdf/ANONYMOUS).
pgrep -x cupsd >/dev/null || cupsd || exit 1
for i in 1 2 3 4 5 6 7 8 9 10; do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd || exit 1
lpadmin -d PDF
