#!/usr/bin/env bash
# Stand-in for the printer, a device: Debian's CUPS with the cups-pdf virtual printer "PDF",
# made the default. A printed page lands as a PDF file (cups-pdf's output folder, ~/PDF for root).
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
