#!/usr/bin/env bash
# The printer is a device: makes the virtual PDF printer of Debian's cups-pdf the default printer (it
# writes each job to ~/PDF), starting CUPS when it is not running. Needs root.
lpstat -r 2>/dev/null | grep -q "is running" || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF
