#!/usr/bin/env bash
# Stand-in for a printer: Debian's CUPS with the cups-pdf printer "PDF" as the default printer, so
# that a printout lands as a PDF file in the folder given (by default /tmp/annotation-printouts).
set -euo pipefail
out="${1:-/tmp/annotation-printouts}"
missing=""
for p in cups printer-driver-cups-pdf; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi
mkdir -p "$out"
chmod 777 "$out"
sed -i "s|^#\?Out .*|Out $out|; s|^#\?AnonDirName .*|AnonDirName $out|" /etc/cups/cups-pdf.conf
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 40); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.25; done
lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
echo "printer PDF writes to $out"
