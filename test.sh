#!/bin/bash
# Builds the module and runs its tests against PostgreSQL and the stand-ins, under a virtual display.
set -e
source "$(dirname "$0")/stubs/services.sh"
cd "$root"
dotnet build -nologo -v q tests/BRASANOR.Tests.vbproj
# Xvfb picks a free display itself and writes its number once it takes connections.
exec 3< <(exec Xvfb -displayfd 1 -nolisten tcp -screen 0 1280x1024x24 2>"$STUB_DATA/xvfb.log")
trap "kill $! 2>/dev/null" EXIT
read -r display <&3 || { cat "$STUB_DATA/xvfb.log"; exit 1; }
DISPLAY=:$display http_proxy=$stub_proxy dotnet test --no-build tests/BRASANOR.Tests.vbproj "$@"
