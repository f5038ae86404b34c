#!/bin/bash
# Printer stand-in: replaces the Windows printer that the printable reports (PrintableFormat's Print
# button) send their pages to. Mono prints through CUPS, so this sets up Debian's CUPS with the
# cups-pdf backend as the default queue "PDF": every printed job becomes a PDF file in
#   /var/spool/cups-pdf/<user who printed>/      (root's jobs: /var/spool/cups-pdf/root/)
# (cups-pdf's Out setting). Needs Debian's cups and printer-driver-cups-pdf (the README's install step).
# Run as root; safe to run again: it only does what is missing.
set -e
exec 9>/run/printer-setup.lock
flock 9
sed -i 's|^Out .*|Out /var/spool/cups-pdf/${USER}|' /etc/cups/cups-pdf.conf
running() { lpstat -r 2>/dev/null | grep -qx 'scheduler is running'; }
if ! running; then
    cupsd
    for i in $(seq 50); do running && break; sleep 0.2; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
fi
lpadmin -d PDF
