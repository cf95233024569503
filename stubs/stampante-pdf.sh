#!/bin/sh
# Stand-in for the printer: CUPS with its PDF printer (Debian: cups, printer-driver-cups-pdf).
# Starts cupsd if it is not running, adds the printer PDF (device cups-pdf:/) and makes it the
# default printer, so that a print through System.Drawing.Printing comes out as a PDF file.
# Run it as root; it can be run again at any time. The last line it prints is the folder
# where the PDF files appear.
set -e

PPD=/usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
[ -f "$PPD" ] || PPD=$(find /usr/share/ppd -name 'CUPS-PDF_opt.ppd' | head -n 1)
if [ ! -f "$PPD" ]; then
    echo "CUPS-PDF_opt.ppd non trovato: installare cups e printer-driver-cups-pdf" >&2
    exit 1
fi

# cupsd: started only when it does not answer yet.
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
    cupsd
    i=0
    while ! lpstat -r 2>/dev/null | grep -q "is running"; do
        i=$((i + 1))
        [ $i -le 50 ] || { echo "cupsd non risponde" >&2; exit 1; }
        sleep 0.2
    done
fi

if ! lpstat -v PDF >/dev/null 2>&1; then
    lpadmin -p PDF -E -v cups-pdf:/ -P "$PPD"
fi
cupsenable PDF
cupsaccept PDF
lpadmin -d PDF

# cups-pdf writes into "Out" of cups-pdf.conf (default ${HOME}/PDF) of the user who prints.
OUT=$(sed -n 's/^[[:space:]]*Out[[:space:]]\{1,\}//p' /etc/cups/cups-pdf.conf | tail -n 1)
[ -n "$OUT" ] || OUT='${HOME}/PDF'
eval echo "$OUT"
