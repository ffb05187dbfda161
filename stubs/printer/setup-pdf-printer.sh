#!/bin/bash
# Printer stand-in: this machine has no printer, and Mono's PrintDocument (preview included) throws
# InvalidPrinterException "No printers are installed" without one. This sets up Debian's CUPS with
# its cups-pdf virtual printer "PDF" as the default printer, so every print and print preview of
# the program (F_Print_Window, chart Print/Preview) works; each printed job becomes a PDF file in
# ~/PDF of the user who runs the program. Run as root before starting the program or the tests.
set -e
if ! command -v cupsd >/dev/null || [ ! -e /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq cups printer-driver-cups-pdf >/dev/null
fi
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    /usr/sbin/cupsd
    for i in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
fi
lpadmin -d PDF
