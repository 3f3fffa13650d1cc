#!/usr/bin/env bash
# Builds the program and its tests, starts the service stand-in, and runs the tests under Mono with a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
root="$(pwd)"
dotnet build tests/QuadeRex.Tests.vbproj -nodeReuse:false
bash stubs/Service/start.sh
trap 'bash "$root/stubs/Service/start.sh" stop' EXIT
export RENBEDOR_SERVICE_URL=http://127.0.0.1:8765/RENBEDORPruef.asmx RENBEDOR_GETFILE_URL=http://127.0.0.1:8765/getit.aspx
export MONO_IOMAP=all
runner="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net48*' | head -1)"
cd tests/bin/Debug
log="$(mktemp)"
set +e
timeout 1800 xvfb-run -a mono "$runner" QuadeRex.Tests.dll -noshadow -parallel none 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
set -e
# One plain closing line: "N passed, N failed, N skipped".
grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "$log" | tail -1 |
  awk -F'[:,] *' '{ printf "tests: %d passed, %d failed, %d skipped\n", $2-$4-$6-$8, $4+$6, $8 }'
exit $rc
