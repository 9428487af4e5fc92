#!/usr/bin/env bash
# Builds the page and the tests, starts the services (start.sh), runs the tests against the
# running page under Mono, and stops the services. Exits non-zero when a test fails.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
"$root/start.sh"
trap '"$root/stop.sh"' EXIT
dotnet build "$root/tests/IncidentReport.Tests.vbproj" -nologo -v q
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
timeout 900 mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    "$root/tests/bin/IncidentReport.Tests.dll" -parallel none -noshadow -appdomains denied
