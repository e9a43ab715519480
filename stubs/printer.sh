#!/bin/bash
# Stand-in for a real printer: a CUPS scheduler (Debian package cups) with a PDF printer "PDF"
# (package printer-driver-cups-pdf) as the default, so System.Drawing.Printing prints to PDF files.
# Usage: bash stubs/printer.sh start|stop
# start prints the folder the PDF files land in (cups-pdf's Out: ~/PDF of the user who prints).
set -e
PATH="$PATH:/usr/sbin:/usr/bin"
ppd=lsb/usr/cups-pdf/CUPS-PDF_noopt.ppd

running() { lpstat -r 2>/dev/null | grep -q 'is running'; }

case "$1" in
  start)
    if ! running; then
      cupsd
      for i in $(seq 60); do running && break; sleep 0.5; done
      running || { echo "cupsd did not start; see /var/log/cups/error_log" >&2; exit 1; }
    fi
    lpstat -v PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m "$ppd" 2>/dev/null
    lpadmin -d PDF
    out="$(sed -n 's/^Out[[:space:]]\+//p' /etc/cups/cups-pdf.conf)"
    out="${out//\$\{HOME\}/$HOME}"
    echo "${out//\$\{USER\}/$(id -un)}" ;;
  stop)
    [ -f /run/cups/cupsd.pid ] && kill "$(cat /run/cups/cupsd.pid)" 2>/dev/null || true
    for i in $(seq 20); do running || break; sleep 0.5; done ;;
  *)
    echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
