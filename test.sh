#!/usr/bin/env bash
# Builds the whole solution and runs every test under Mono; prints "N passed, N failed, N skipped".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  # a free display; Xvfb writes its number once it is ready. -noreset: without it the server
  # resets when its last client leaves, and refuses a test process that connects meanwhile
  DISPLAYFILE=$(mktemp)
  Xvfb -displayfd 3 -screen 0 1024x768x24 -nolisten tcp -noreset 3>"$DISPLAYFILE" >/dev/null 2>&1 &
  XVFB=$!
  for i in $(seq 100); do [ -s "$DISPLAYFILE" ] && break; sleep 0.1; done
  export DISPLAY=:$(cat "$DISPLAYFILE"); rm -f "$DISPLAYFILE"
fi
dotnet build XIA.sln || exit 1
rm -rf TestResults
dotnet test XIA.sln --no-build --logger trx --results-directory TestResults; rc=$?
[ -n "${XVFB:-}" ] && kill $XVFB
p=0; f=0; s=0
for t in TestResults/*.trx; do
  [ -f "$t" ] || continue
  c=$(grep -o '<Counters [^>]*>' "$t")
  p=$((p + $(echo "$c" | sed 's/.* passed="\([0-9]*\)".*/\1/')))
  f=$((f + $(echo "$c" | sed 's/.* failed="\([0-9]*\)".*/\1/')))
  s=$((s + $(echo "$c" | sed 's/.* total="\([0-9]*\)".*/\1/') - $(echo "$c" | sed 's/.* executed="\([0-9]*\)".*/\1/')))
done
echo "$p passed, $f failed, $s skipped"; exit $rc
