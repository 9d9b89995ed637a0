#!/usr/bin/env bash
# Builds the add-in, the stand-ins and the tests, then runs every test under Mono on a virtual display.
# The tests get a registry of their own: Mono keeps HKEY_CURRENT_USER under $HOME/.mono/registry and the
# machine's keys under MONO_REGISTRY_PATH.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build SMSExcel2016AddIn.slnx -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
registry="$(mktemp -d)"
HOME="$registry" MONO_REGISTRY_PATH="$registry" xvfb-run -a mono "$runner" tests/bin/Debug/net48/SMSExcel2016AddIn.Tests.dll -noshadow
