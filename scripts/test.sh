#!/usr/bin/env bash
# Runs the test programs under Mono (services started first) and ends with one line
# "N passed, N failed" over all of them.
cd "$(dirname "$0")/.."
bash scripts/services.sh
export DISPLAY=${DISPLAY:-:99} MONO_IOMAP=all
p=0; f=0
for t in tests/*/bin/Debug/net48/*.Tests.exe; do
  out=$(mono "$t" "$@" 2>&1); echo "$out" | grep -v '^PASS'
  line=$(echo "$out" | grep -E '^[0-9]+ passed, [0-9]+ failed$' | tail -1)
  [ -z "$line" ] && { echo "$t: no result line"; f=$((f + 1)); continue; }
  p=$((p + ${line%% passed*})); n=${line#*, }; f=$((f + ${n%% failed}))
done
echo "$p passed, $f failed"
[ "$f" = 0 ]
