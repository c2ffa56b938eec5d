#!/usr/bin/env bash
# The printer is a device: makes a generic PostScript printer whose jobs go to the PDF backend of Debian's
# cups-pdf (it writes each job to ~/PDF) the default printer, starting CUPS when it is not running. Needs root.
lpstat -r 2>/dev/null | grep -q "is running" || /usr/sbin/cupsd
for i in $(seq 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m drv:///sample.drv/generic.ppd 2>/dev/null
lpadmin -d PDF
