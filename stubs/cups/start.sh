#!/bin/bash
# Stand-in for the shop's printers by name (PrintDocument, NomImpPedido.Prn = "PDFCreator"): CUPS with
# cups-pdf and a queue named PDFCreator, also the default printer. Printed pages land as PDF files in
# /var/tmp/syrevel/PDF. Idempotent: installs what is missing, starts cupsd if it is not running.
set -e
need=""
for p in cups cups-client printer-driver-cups-pdf libgdiplus; do dpkg -s $p >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
mkdir -p /var/tmp/syrevel/PDF
grep -q "^Out /var/tmp/syrevel/PDF" /etc/cups/cups-pdf.conf || sed -i 's#^Out .*#Out /var/tmp/syrevel/PDF#' /etc/cups/cups-pdf.conf
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  cupsd >>/var/tmp/syrevel/cupsd.log 2>&1
  for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
lpstat -p PDFCreator >/dev/null 2>&1 || lpadmin -p PDFCreator -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpstat -d 2>/dev/null | grep -q PDFCreator || lpadmin -d PDFCreator
