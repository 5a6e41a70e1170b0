#!/usr/bin/env bash
# Printers of the point of sale on this machine: Debian's CUPS with cups-pdf. Every job sent to a queue becomes a PDF.
#  - queue "PDF"    (tickets, slips, labels: terminales.Impresora = 'PDF'; also the default printer)
#                   writes to ${HOME}/PDF/ of the user who prints (root: /root/PDF/);
#  - queue "Cocina" (kitchen orders: configuracion.ImpresoraCocina = 'Cocina')
#                   writes to ${HOME}/PDF/Cocina/.
# Mono's System.Drawing.Printing reaches these queues through libcups (PrinterSettings.InstalledPrinters / PrinterName).
# It installs what is missing (apt), starts cupsd when it isn't running, and adds the queues that are missing.
# Run as root; running it again changes nothing that is already in place.
set -euo pipefail
ppd=/usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd

if ! command -v cupsd >/dev/null || ! command -v lpadmin >/dev/null || [ ! -f "$ppd" ] || ! command -v pdftotext >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends \
    cups cups-client cups-filters printer-driver-cups-pdf poppler-utils >/dev/null
fi

if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  service cups start >/dev/null 2>&1 || cupsd
  for i in $(seq 40); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.25; done
fi

# The kitchen queue is a second cups-pdf instance (device cups-pdf:/Cocina reads /etc/cups/cups-pdf-Cocina.conf).
if [ ! -f /etc/cups/cups-pdf-Cocina.conf ]; then
  sed -e 's#^Out .*#Out ${HOME}/PDF/Cocina#' /etc/cups/cups-pdf.conf > /etc/cups/cups-pdf-Cocina.conf
fi
for cola in PDF:cups-pdf:/ Cocina:cups-pdf:/Cocina; do
  nombre=${cola%%:*}
  if ! lpstat -v "$nombre" >/dev/null 2>&1; then
    lpadmin -p "$nombre" -v "${cola#*:}" -P "$ppd" -E
  fi
  cupsenable "$nombre"
  cupsaccept "$nombre"
done
lpstat -d 2>/dev/null | grep -q ": PDF$" || lpadmin -d PDF

echo "printers ready: $(lpstat -e | tr '\n' ' ')- PDFs land in \${HOME}/PDF/ (root: /root/PDF/), kitchen queue in \${HOME}/PDF/Cocina/"
