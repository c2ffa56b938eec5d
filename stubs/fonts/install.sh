#!/usr/bin/env bash
# Stand-in for the barcode font IDAutomationHC39M (run as root): installs the served Code 39 font
# Libre Barcode 39 (npm @fontsource/libre-barcode-39, WOFF turned into TTF, which the text renderer needs)
# and the fontconfig alias beside this file that makes it answer to IDAutomationHC39M; and the alias that makes
# Liberation Sans (Debian's fonts-liberation2) answer to the forms' font Microsoft Sans Serif.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
tmp=$(mktemp -d)
npm install --no-save --no-package-lock --silent --prefix "$tmp" @fontsource/libre-barcode-39@5.3.0
mkdir -p /usr/local/share/fonts
/usr/bin/python3 -c "import sys; from fontTools.ttLib import TTFont; f = TTFont(sys.argv[1]); f.flavor = None; f.save(sys.argv[2])" \
  "$tmp/node_modules/@fontsource/libre-barcode-39/files/libre-barcode-39-latin-400-normal.woff" /usr/local/share/fonts/LibreBarcode39.ttf
cp "$here/99-IDAutomationHC39M.conf" "$here/99-MicrosoftSansSerif.conf" /etc/fonts/conf.d/
fc-cache -f >/dev/null
rm -rf "$tmp"
