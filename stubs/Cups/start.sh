#!/usr/bin/env bash
# The printer behind the program's page printing (System.Drawing.Printing: PrintDocument, PrintDialog),
# which under Mono lists and prints through CUPS: a CUPS queue "PDF" that writes each job as a PDF file
# into ~/PDF of the user who printed (root: /root/PDF). Installs Debian's cups and printer-driver-cups-pdf
# when missing, starts cupsd unless it runs, adds the queue and makes it the default. Safe to run again.
set -euo pipefail
if ! command -v cupsd >/dev/null 2>&1 || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends cups printer-driver-cups-pdf >/dev/null
fi
if ! lpstat -r 2>/dev/null | grep -qx "scheduler is running"; then
  cupsd
  for _ in $(seq 50); do lpstat -r 2>/dev/null | grep -qx "scheduler is running" && break; sleep 0.1; done
fi
lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null || true
if lpadmin -d PDF; then echo "CUPS printer PDF (default) writes to ~/PDF"; else echo "CUPS refused to set up the printer PDF" >&2; fi
