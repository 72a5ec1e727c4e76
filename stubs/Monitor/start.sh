#!/bin/bash
# Starts the stand-in for the ACBr monitor, UniNFe and the mail server (MonitorStandIn): makes the mail
# server's self-signed certificate once and adds it to the machine's trust (Mono's store too, through
# cert-sync), points smtp.gmail.com at this machine in /etc/hosts, then builds and runs the program on both
# run folders, SMTP on 127.0.0.1:25 and :587, mail kept in /var/tmp/syrevel/mail. Idempotent; run as root.
# Mono's SmtpClient speaks TLS 1.0 only, which OpenSSL's default settings refuse: the program gets an
# OpenSSL configuration of its own (OPENSSL_CONF) that allows it.
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
REPO=$(cd "$HERE/../.." && pwd)
LOGS=/var/tmp/syrevel; DIR=$LOGS/monitor; OUT=$DIR/bin; CRT=/usr/local/share/ca-certificates/syrevel-smtp.crt
up() { (exec 3<>/dev/tcp/127.0.0.1/"$1") 2>/dev/null; }
mkdir -p "$DIR" "$LOGS/mail"
need=""
for p in openssl ca-certificates ca-certificates-mono; do dpkg -s $p >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
if [ ! -f "$DIR/smtp.key" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -keyout "$DIR/smtp.key" -out "$DIR/smtp.crt" -subj "/CN=127.0.0.1" \
    -addext "subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost,DNS:smtp.gmail.com" 2>/dev/null
fi
if ! cmp -s "$DIR/smtp.crt" "$CRT"; then
  cp "$DIR/smtp.crt" "$CRT"
  update-ca-certificates >/dev/null 2>&1
  cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
fi
grep -q "SYREVEL stubs/Monitor" /etc/hosts || echo "127.0.0.1 smtp.gmail.com # SYREVEL stubs/Monitor" >> /etc/hosts
cat > "$DIR/openssl.cnf" <<CNF
openssl_conf = init
[init]
ssl_conf = ssl
[ssl]
system_default = tls
[tls]
MinProtocol = TLSv1
CipherString = DEFAULT@SECLEVEL=0
CNF
if ! up 587; then
  dotnet build "$HERE/Monitor.vbproj" -nologo -v q -c Release -o "$OUT" >"$OUT.build.log" 2>&1 || { cat "$OUT.build.log" >&2; exit 1; }
  OPENSSL_CONF=$DIR/openssl.cnf setsid nohup dotnet "$OUT/MonitorStandIn.dll" "$LOGS/mail" "$DIR/smtp.crt" "$DIR/smtp.key" 25,587 monitor@localhost \
    "$REPO/src/bin/Debug/net48" "$REPO/tests/SYREVEL.Tests/bin/Debug/net48" >>"$LOGS/monitor.log" 2>&1 </dev/null &
  for i in $(seq 1 60); do up 587 && break; sleep 0.5; done
  up 587 || { echo "Monitor stand-in did not start; see $LOGS/monitor.log" >&2; tail -20 "$LOGS/monitor.log" >&2; exit 1; }
fi
echo "Monitor stand-in (ACBr monitor, UniNFe, SMTP 127.0.0.1:25/587, mail in $LOGS/mail, log $LOGS/monitor.log)"
