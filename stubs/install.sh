#!/usr/bin/env bash
# Installs from Debian, where missing, what the program and its stand-ins run on, and starts the
# receipt printer's stand-in: CUPS with cups-pdf as the default queue, which writes each receipt as
# a PDF in ~/PDF of the user who printed.
set -e
need=""
for p in mono-devel xvfb xauth sqlite3 cups printer-driver-cups-pdf fonts-wqy-zenhei; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $need
fi
pgrep -x cupsd >/dev/null || cupsd
# cupsd takes a moment before it accepts a new queue
for i in $(seq 1 30); do
  lpstat -d 2>/dev/null | grep -q ': PDF' && break
  lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null && lpadmin -d PDF
  sleep 1
done
lpstat -d | grep -q ': PDF'
