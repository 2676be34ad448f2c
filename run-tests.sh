#!/usr/bin/env bash
# Builds every part, then runs both test projects under Mono with xunit's console runner; the VB
# tests drive textForge's window, under Xvfb where there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build textForge.slnx
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a)
mono "$runner" 001_VellaZaSuiteCore/tests/bin/Debug/net48/VellaZa.Suite.Core.Tests.dll -noshadow
timeout 900 "${display[@]}" mono "$runner" tests/TextForge.Tests/bin/Debug/net48/TextForge.Tests.dll -noshadow -parallel none
