#!/bin/bash
# Installs, as root on Debian 12 with the .NET SDK, what building, running and testing the program
# needs beyond the SDK. Safe to run again: does nothing when every package is there.
#   mono-devel  Mono with all its class libraries (Windows Forms, System.Drawing, ...) and the
#       facades (netstandard.dll, System.Runtime.dll) that testhost.net48.exe and xunit load;
#       no smaller Debian package has the facades. Microsoft.VisualBasic.dll is already in
#       /usr/lib/mono/gac on the machine.
#   libgdiplus  System.Drawing's native side      xvfb, xauth  xvfb-run, a display for the forms
#   xdotool     answers MsgBox/InputBox in tests  imagemagick  the real /usr/bin/convert
#   cups, printer-driver-cups-pdf  the printer "PDF" (scripts/start-printer.sh)
#   poppler-utils  pdftoppm for printed PDFs      fonts-liberation  "Arial" (Liberation Sans)
#   xdg-utils, dillo  xdg-open and the desktop's browser, for the manual and the web pages
set -e
TempPackages="mono-devel libgdiplus xvfb xauth xdotool imagemagick cups printer-driver-cups-pdf poppler-utils fonts-liberation xdg-utils dillo"
TempMissing=""
for TempPackage in $TempPackages; do
    dpkg -s "$TempPackage" 2>/dev/null | grep -q "^Status: install ok installed" || TempMissing="$TempMissing $TempPackage"
done
if [ -n "$TempMissing" ]; then
    export DEBIAN_FRONTEND=noninteractive
    apt-get update
    apt-get install -y --no-install-recommends $TempMissing
fi
