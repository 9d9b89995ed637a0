#!/usr/bin/env bash
# Builds the add-in, the stand-ins and the tests, then runs every test under Mono on a virtual display,
# with a registry of its own.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build SMSExcel2016AddIn.slnx -nologo -v q
export MONO_REGISTRY_PATH="$(mktemp -d)"
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/bin/Debug/net48/SMSExcel2016AddIn.Tests.dll -noshadow
