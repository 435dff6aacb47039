#!/bin/sh
# Printer stand-in for the card program: CUPS with Debian's cups-pdf
# as the printer. Starts cupsd if it is not running, installs the queue
# "CardPDF" from stubs/printer/cardpdf.ppd (paper list A4, A5, B5, Letter, A3;
# A4 first and default), makes it the default printer and points cups-pdf at a
# fixed output folder. Printing to it (from Mono: System.Drawing.Printing via
# libcups) writes a PDF there.
#
# Run as root, no interaction, no network; safe to run again:
#   sh stubs/printer.sh
# Needs: cups cups-pdf(printer-driver-cups-pdf) cups-client cups-bsd libcups2.
# Environment: CARDPDF_OUT  output folder (default /var/spool/cups-pdf/out)
set -eu
PATH=$PATH:/usr/sbin:/sbin

QUEUE=CardPDF
HERE=$(cd "$(dirname "$0")" && pwd)
PPD="$HERE/printer/cardpdf.ppd"
OUT=${CARDPDF_OUT:-/var/spool/cups-pdf/out}
CONF=/etc/cups/cups-pdf.conf

if [ "$(id -u)" -ne 0 ]; then
    if command -v sudo >/dev/null 2>&1 && sudo -n true 2>/dev/null; then
        exec sudo -n env CARDPDF_OUT="$OUT" sh "$0" "$@"
    fi
    echo "printer.sh: must run as root" >&2
    exit 1
fi
for tool in cupsd lpadmin lpstat; do
    if ! command -v "$tool" >/dev/null 2>&1; then
        echo "printer.sh: $tool missing; apt-get install -y cups cups-pdf cups-client cups-bsd libcups2" >&2
        exit 1
    fi
done
if [ ! -x /usr/lib/cups/backend/cups-pdf ] || [ ! -f "$CONF" ]; then
    echo "printer.sh: cups-pdf missing; apt-get install -y printer-driver-cups-pdf" >&2
    exit 1
fi
[ -f "$PPD" ] || { echo "printer.sh: $PPD not found" >&2; exit 1; }

# cups-pdf: every user's PDFs go to one world-writable folder, named
# job_<id>-<title>.pdf (title as given to CUPS; Mono's printing always sends
# "Untitled"), readable by all.
mkdir -p "$OUT"
chmod 1777 "$OUT"
set_key() { # key value: replace the (possibly commented) key line, or append
    if grep -Eq "^#?$1[[:space:]]" "$CONF"; then
        sed -i -E "s|^#?$1[[:space:]].*|$1 $2|" "$CONF"
    else
        printf '%s %s\n' "$1" "$2" >>"$CONF"
    fi
}
set_key Out "$OUT"
set_key Label 1
set_key TitlePref 1
set_key UserUMask 0000

# The scheduler: plain daemon mode, no systemd needed.
if ! lpstat -r 2>/dev/null | grep -q 'is running'; then
    mkdir -p /run/cups
    cupsd
    i=0
    until lpstat -r 2>/dev/null | grep -q 'is running'; do
        i=$((i + 1))
        if [ "$i" -gt 100 ]; then
            echo "printer.sh: cupsd did not start (see /var/log/cups/error_log)" >&2
            exit 1
        fi
        sleep 0.1
    done
fi

# The queue (lpadmin warns that PPD drivers are deprecated; that is expected).
lpadmin -p "$QUEUE" -E -v cups-pdf:/ -P "$PPD" -D "PDF printer (cups-pdf)" \
    -o printer-error-policy=abort-job 2>&1 | grep -v -i 'deprecated' >&2 || true
lpadmin -d "$QUEUE"
cupsenable "$QUEUE" 2>/dev/null || true
cupsaccept "$QUEUE" 2>/dev/null || true
lpstat -p "$QUEUE" >/dev/null

echo "printer.sh: cupsd running; default printer $QUEUE; PDFs go to $OUT"
