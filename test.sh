#!/usr/bin/env bash
# Builds everything and runs the tests, with the services they need.
set -euo pipefail
cd "$(dirname "$0")"
bash services.sh --fresh
dotnet build src/BrideMex.vbproj -nologo -v q
# The program writes and reads dates as dd/MM/yyyy: it runs in the culture it was written for.
export LANG=en_GB.UTF-8
# Mono's libgdiplus now and then crashes the test host with a double free as a font is deleted,
# during the run or as the host ends, and Mono then hangs in its crash report: --blame-hang ends
# such a host, and a run whose host crashed is run again, on a fresh database, up to three times.
log=$(mktemp)
for try in 1 2 3; do
  [ "$try" = 1 ] || { echo "The test host crashed: the tests run again."; bash services.sh --fresh; }
  xvfb-run -a dotnet test tests/BrideMex.Tests/BrideMex.Tests.vbproj -nologo --blame-hang --blame-hang-timeout 3m \
    --blame-hang-dump-type none 2>&1 | tee "$log" && exit 0
  grep -q "Test host process crashed" "$log" || exit 1
done
exit 1
