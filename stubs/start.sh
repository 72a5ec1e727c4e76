#!/bin/bash
# Starts what SYREVEL needs around it on this machine: checks its Debian packages, then runs the start.sh
# of each stand-in under stubs/ (database, devices, outside programs). Idempotent.
set -e
cd "$(dirname "$0")"
# fonts-liberation: faces with Arial's, Times New Roman's and Courier New's metrics, so screens and pages lay
# out as on Windows (a printed page's line count comes from the font's height).
need=""
for p in mono-complete xvfb imagemagick locales xdg-utils galculator fonts-liberation; do dpkg -s $p >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
if ! locale -a 2>/dev/null | grep -qi "^pt_BR.utf8"; then
  sed -i "s/^# *pt_BR.UTF-8/pt_BR.UTF-8/" /etc/locale.gen && locale-gen >/dev/null
fi
for s in */start.sh; do
  [ -f "$s" ] && bash "$s"
done
