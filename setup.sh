#!/usr/bin/env bash
# Installs what the program needs here (Mono, Xvfb, CUPS with the PDF printer), starts CUPS with
# the PDF printer as the default one, and builds the program, the order-script stand-in and the tests.
set -euo pipefail
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive DOTNET_NOLOGO=1 DOTNET_CLI_TELEMETRY_OPTOUT=1
packages="mono-complete xvfb xauth cups printer-driver-cups-pdf"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -qq
    apt-get install -y -qq $packages >/dev/null
fi
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF
dotnet build -nologo -v q stubs/order_script/OrderScript.vbproj
dotnet build -nologo -v q tests/EasyOrderPrint.Tests.vbproj
