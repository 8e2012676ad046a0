#!/usr/bin/env bash
# Installs the Debian packages the program and its tests need, then starts CUPS with a "PDF"
# queue (cups-pdf writes each print into ~/PDF); poppler-utils gives the tests pdftotext.
set -euo pipefail
export DEBIAN_FRONTEND=noninteractive
need=""
for p in mono-complete xvfb xauth cups printer-driver-cups-pdf poppler-utils; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -qq
    apt-get install -y -qq $need >/dev/null
fi
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
