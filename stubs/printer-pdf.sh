#!/bin/sh
# Stand-in for the printer that the reports print on (the system's default printer, or the one
# chosen in System Settings): CUPS with Debian's cups-pdf printer, so that a printed report lands
# as a PDF file in $HOME/PDF/. Needs the Debian packages cups and printer-driver-cups-pdf
# (apt-get install cups printer-driver-cups-pdf poppler-utils; pdftoppm shows the pages).
# Run it once before the program prints: it starts cupsd when it is not running, adds the
# printer "PDF" and makes it the default.
set -e

running() { lpstat -r 2>/dev/null | grep -q "is running"; }

if ! running; then
    cupsd
    i=0
    until running; do
        i=$((i + 1))
        [ $i -gt 50 ] && { echo "cupsd did not start" >&2; exit 1; }
        sleep 0.2
    done
fi

lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
mkdir -p "$HOME/PDF"
lpstat -d
