#!/bin/bash
# Starts the module as the ERP host would: ./start.sh [frmInvoce|frmInvoce00|frmInvoceC [valNext]|afrmTest|...]
set -e
source "$(dirname "$0")/stubs/services.sh"
dotnet build -nologo -v q "$root/src/BRASANOR.vbproj" >/dev/null
cd "$root/src/bin/Debug/net48"
mkdir -p EINV   # the installed program's folder for the vendor's tools (frmInvoce6 downloads into it)
http_proxy=$stub_proxy exec mono BRASANOR.exe "$@"
