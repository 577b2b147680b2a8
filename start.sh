#!/usr/bin/env bash
# Starts the program as a shop would here: the order-script stand-in on 127.0.0.1:8642 with a fresh
# copy of the sample orders, the PDF printer, then the program from its output folder (under
# xvfb-run when there is no display). The stand-in stops when the program ends.
set -euo pipefail
cd "$(dirname "$0")"
bash setup.sh
orders=/tmp/easy-order-print/orders
rm -rf "$orders" && mkdir -p "$orders" && cp stubs/order_script/orders/*.txt "$orders"/
mono stubs/order_script/bin/Debug/net48/OrderScript.exe 8642 order_pass "$orders" &
trap "kill $!" EXIT
cd src/bin/Debug/net48
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    mono EasyOrderPrint.exe
else
    xvfb-run -a -s "-screen 0 1280x1024x24" mono EasyOrderPrint.exe
fi
