#!/bin/bash
# Starts the web stand-ins: points the names the program reaches on the internet (CEP service, internet
# check, FTP servers) at this machine in /etc/hosts, then runs the HTTP server (127.0.0.1:80, CEP table
# ceps.txt) and the FTP server (127.0.0.1:21, files kept in /var/tmp/syrevel/ftp). Idempotent; run as root.
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
LOGS=/var/tmp/syrevel; FTPDIR=$LOGS/ftp; OUT=$LOGS/web-bin
up() { (exec 3<>/dev/tcp/127.0.0.1/"$1") 2>/dev/null; }
mkdir -p "$FTPDIR/NFe" "$FTPDIR/wwwroot"
if ! dpkg -s python3-pyftpdlib >/dev/null 2>&1; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq python3-pyftpdlib >/dev/null
fi
grep -q "SYREVEL stubs/Web" /etc/hosts || echo "127.0.0.1 cep.republicavirtual.com.br www.google.com ftp.nfe-review.example ftp.entregas-web.example # SYREVEL stubs/Web" >> /etc/hosts
if ! up 80; then
  dotnet build "$HERE/Web.vbproj" -nologo -v q -c Release -o "$OUT" >"$OUT.build.log" 2>&1 || { cat "$OUT.build.log" >&2; exit 1; }
  setsid nohup dotnet "$OUT/WebStandIn.dll" "$HERE/ceps.txt" >>"$LOGS/web.log" 2>&1 </dev/null &
fi
if ! up 21; then
  setsid nohup /usr/bin/python3 "$HERE/ftp.py" "$FTPDIR" >>"$LOGS/ftp.log" 2>&1 </dev/null &
fi
for i in $(seq 1 60); do up 80 && up 21 && break; sleep 0.5; done
up 80 && up 21 || { echo "web stand-ins did not start; see $LOGS/web.log, $LOGS/ftp.log" >&2; exit 1; }
echo "Web stand-ins: HTTP 127.0.0.1:80 (CEP table $HERE/ceps.txt), FTP 127.0.0.1:21 (files in $FTPDIR)"
