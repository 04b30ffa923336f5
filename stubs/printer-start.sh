#!/bin/sh
# Stand-in for the shop's printer (a device): CUPS with Debian's printer-driver-cups-pdf.
# The queue "PDF" is made the default printer; each job is written as a PDF file
# (in the HOME/PDF folder of the user who printed, as cups-pdf.conf sets).
set -e
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 1 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
echo "Printer stand-in ready: CUPS queue PDF (default)"
