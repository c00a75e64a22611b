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
for i in 1 2 3 4 5 6 7 8 9 10; do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
if ! lpstat -d 2>/dev/null | grep -q ': PDF'; then
  lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
  lpadmin -d PDF
fi
