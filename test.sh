#!/usr/bin/env bash
# Builds everything and runs the tests, with the services they need.
set -euo pipefail
cd "$(dirname "$0")"
bash services.sh --fresh
dotnet build src/BrideMex.vbproj -nologo -v q
# The program writes and reads dates as dd/MM/yyyy: it runs in the culture it was written for.
export LANG=en_GB.UTF-8
xvfb-run -a dotnet test tests/BrideMex.Tests/BrideMex.Tests.vbproj -nologo
