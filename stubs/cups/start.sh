#!/bin/bash
# Stand-in for the shop's printers by name (PrintDocument, NomImpPedido.Prn = "PDFCreator"): CUPS with
# cups-pdf and a queue named PDFCreator, also the default printer. Printed pages land as PDF files in
# /var/tmp/syrevel/PDF. Idempotent: installs what is missing, starts cupsd if it is not running.
# Also builds gdipprint.c (printed text at .NET's scale under libgdiplus) and maps it in /etc/mono/config.
# poppler-utils: pdftotext, for the tests that read the PDFs.
set -e
need=""
for p in cups cups-client printer-driver-cups-pdf poppler-utils libgdiplus gcc libc6-dev; do dpkg -s $p >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
mkdir -p /var/tmp/syrevel/PDF
grep -q "^Out /var/tmp/syrevel/PDF" /etc/cups/cups-pdf.conf || sed -i 's#^Out .*#Out /var/tmp/syrevel/PDF#' /etc/cups/cups-pdf.conf
if ! LC_ALL=C lpstat -r 2>/dev/null | grep -q "is running"; then
  cupsd >>/var/tmp/syrevel/cupsd.log 2>&1
  for i in $(seq 50); do LC_ALL=C lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
lpstat -p PDFCreator >/dev/null 2>&1 || lpadmin -p PDFCreator -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpstat -d 2>/dev/null | grep -q PDFCreator || lpadmin -d PDFCreator
so=/usr/local/lib/libsyrevel-gdipprint.so
[ "$so" -nt "$(dirname "$0")/gdipprint.c" ] || gcc -O2 -shared -fPIC -o "$so" "$(dirname "$0")/gdipprint.c" -ldl
if ! grep -q "$so" /etc/mono/config; then   # the plain map added last is looked up first: the rest stays libgdiplus
  m="\t<dllmap dll=\"gdiplus\" os=\"!windows\">\n"
  for f in CreateFromHDC DeleteGraphics DrawString; do m="$m\t\t<dllentry dll=\"$so\" name=\"Gdip$f\" target=\"SyrevelGdip$f\"/>\n"; done
  sed -i "s#</configuration>#$m\t</dllmap>\n\t<dllmap dll=\"gdiplus\" target=\"libgdiplus.so.0\" os=\"!windows\"/>\n</configuration>#" /etc/mono/config
fi
