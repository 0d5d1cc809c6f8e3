#!/bin/sh
# Stand-in for a printer: CUPS with the cups-pdf queue PDF as the default printer, so that
# Imprimer writes the drawing into a PDF file (cups-pdf output folder, usually ~/PDF) and the
# preview finds a printer. Needs Debian's cups and printer-driver-cups-pdf. Can be run again.

LC_ALL=C
export LC_ALL

# Le planificateur CUPS est lancé s'il ne tourne pas.
if [ "$(lpstat -r 2>/dev/null)" != "scheduler is running" ]; then
    cupsd >/dev/null 2>&1
    i=0
    while [ "$(lpstat -r 2>/dev/null)" != "scheduler is running" ] && [ $i -lt 50 ]; do
        sleep 0.1
        i=$((i + 1))
    done
fi

# La file PDF est créée une seule fois, puis mise par défaut.
if ! lpstat -p PDF >/dev/null 2>&1; then
    lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E >/dev/null 2>&1
fi
if [ "$(lpstat -d 2>/dev/null)" != "system default destination: PDF" ]; then
    lpadmin -d PDF >/dev/null 2>&1
fi
exit 0
