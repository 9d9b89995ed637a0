#!/usr/bin/env bash
# Builds everything, starts the messaging API (port 3000) and SMS website (port 8090) stand-ins, then
# the Excel stand-in with the add-in on stubs/sample.csv or the CSV file given. The servers end with it.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build SMSExcel2016AddIn.slnx -nologo -v q
mono stubs/MessagingApi/bin/Debug/net48/MessagingApi.exe 3000 & api=$!
mono stubs/SmsSite/bin/Debug/net48/SmsSite.exe 8090 & site=$!
trap 'kill $api $site' EXIT
mono stubs/ExcelHost/bin/Debug/net48/ExcelHost.exe "${1:-stubs/sample.csv}"
