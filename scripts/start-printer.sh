#!/bin/bash
# Starts CUPS with the cups-pdf queue "PDF" as the default printer (PrintDocument.Print() then
# writes a PDF under ~/PDF). Safe to run again: does nothing when cupsd runs and PDF is set up.
set -e
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    mkdir -p /run/cups
    setsid /usr/sbin/cupsd -f >/tmp/cupsd.log 2>&1 < /dev/null &
    for i in $(seq 1 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
    lpstat -r | grep -q "is running"
fi
if ! lpstat -v PDF >/dev/null 2>&1; then
    lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
fi
if ! lpstat -d 2>/dev/null | grep -q ": PDF$"; then
    lpadmin -d PDF
fi
