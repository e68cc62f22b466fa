#!/bin/sh
# Starts CUPS with a cups-pdf queue "PDF" as the default printer, the printer that frmPrint's
# tests print to (the PDFs land in the folder that /etc/cups/cups-pdf.conf names).
# Idempotent; run as root on a machine with cups and printer-driver-cups-pdf installed.
set -e
export LC_ALL=C
running() { lpstat -r 2>/dev/null | grep -q "scheduler is running"; }
if ! running; then
    mkdir -p /run/cups
    cupsd
    for i in $(seq 50); do running && break; sleep 0.2; done
fi
if ! lpstat -v PDF >/dev/null 2>&1; then
    ppd=/usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
    [ -f "$ppd" ] || ppd=$(find /usr/share/ppd -name 'CUPS-PDF*.ppd' | head -n 1)
    lpadmin -p PDF -v cups-pdf:/ -P "$ppd" -E
fi
lpadmin -d PDF
lpoptions -d PDF >/dev/null
