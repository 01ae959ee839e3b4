#!/bin/bash
# Printer stand-in: starts CUPS and makes Debian's cups-pdf virtual printer ("PDF") the default
# queue, since Mono refuses to print or even preview with no printer installed. Printed pages land
# as PDF files in PDF/ of the user's home in the password file (/root/PDF for root), whatever
# $HOME says. Needs the Debian packages cups and printer-driver-cups-pdf.
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    /usr/sbin/cupsd
    for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpoptions -d PDF >/dev/null
