#!/bin/bash
# Builds the module and runs its tests against PostgreSQL and the stand-ins, under a virtual display.
set -e
source "$(dirname "$0")/stubs/services.sh"
cd "$root"
dotnet build -nologo -v q tests/BRASANOR.Tests.vbproj
http_proxy=$stub_proxy xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test --no-build tests/BRASANOR.Tests.vbproj "$@"
