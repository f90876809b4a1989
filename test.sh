#!/bin/bash
# Builds both programs and their tests, then runs the tests under Mono on $DISPLAY.
set -e
cd "$(dirname "$0")"
parts="001_TraHanNom/tests/TraHanNom.Tests 002_TraHanNomNew/tests/TraHanNomNew.Tests"
for part in $parts; do
  dotnet build -nologo -v q "$part.vbproj"
done
status=0
passed=0
failed=0
for part in $parts; do
  log=$(mktemp)
  # Application.StartupPath is the runner's folder, which holds the test data in data/. Mono keeps
  # the user's registry under HOME, so the run gets its own HOME and leaves the user's settings be.
  (cd "$(dirname "$part")/bin/Debug/net48" &&
   HOME="$(mktemp -d)" MONO_IOMAP=all MONO_REGISTRY_PATH="$(mktemp -d)" mono xunit.console.exe "$(basename "$part").dll" -noappdomain -parallel none) 2>&1 | tee "$log"
  [ "${PIPESTATUS[0]}" = 0 ] || status=1
  set -- $(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log") 0 0 0 0
  passed=$((passed + $1 - $2 - $3 - $4))
  failed=$((failed + $2 + $3))
done
echo "$passed passed, $failed failed"
[ "$failed" = 0 ] || status=1
exit $status
