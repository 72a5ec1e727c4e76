#!/bin/bash
# Builds the device stand-ins (SAT.dll, SI300.DLL, MP2032.DLL, InterfaceEpsonNF.dll: small C libraries)
# into both run folders, under the name Mono looks for beside the exe for each name the program declares
# (DllImport "SAT.dll" -> libSAT.dll.so). Idempotent: rebuilds only what changed.
set -e
cd "$(dirname "$0")"
if ! command -v gcc >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq gcc libc6-dev >/dev/null
fi
for run in ../../src/bin/Debug/net48 ../../tests/SYREVEL.Tests/bin/Debug/net48; do
  mkdir -p "$run"
  for nome in SAT.dll SI300.DLL MP2032.DLL InterfaceEpsonNF.dll; do
    fonte=${nome%.*}.c
    so=$run/lib$nome.so
    if [ ! "$so" -nt "$fonte" ] || [ ! "$so" -nt comum.h ]; then gcc -O2 -shared -fPIC -o "$so" "$fonte"; fi
  done
done
