#!/usr/bin/env bash
# Builds everything and runs the tests, with the services they need.
set -euo pipefail
cd "$(dirname "$0")"
bash services.sh --fresh
dotnet build src/BrideMex.vbproj -nologo -v q
xvfb-run -a dotnet test tests/BrideMex.Tests/BrideMex.Tests.vbproj -nologo
