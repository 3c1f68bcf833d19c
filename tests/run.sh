#!/bin/bash
# Runs the tests (after a build) under Xvfb and prints "N passed, N failed".
cd "$(dirname "$0")/eIgreja.Tests/bin/Debug/net48" || { echo "0 passed, 1 failed"; exit 1; }
export LANG=pt_BR.UTF-8 MONO_IOMAP=all HOME="${TMPDIR:-/tmp}/eigreja-home"
mkdir -p "$HOME/.config"
rm -f teste*.fdb
rm -f resultado.txt
# The runner can crash at exit after the summary is printed (Mono finalizes the test forms after
# GDI+ has shut down), so the result is read from the summary line and the runner is stopped there.
xvfb-run -a -s "-screen 0 1280x800x24" mono xunit.console.exe eIgreja.Tests.dll -noshadow -appdomains denied -verbose "$@" > resultado.txt 2>&1 &
runner=$!
tail -n +1 -f resultado.txt --pid=$runner &
for _ in $(seq 1200); do
  grep -qE 'Total: [0-9]+, Errors' resultado.txt 2>/dev/null && break
  kill -0 $runner 2>/dev/null || break
  sleep 1
done
sleep 1; pkill -P $runner 2>/dev/null; pkill -9 -f "mono xunit.console.exe eIgreja.Tests.dll" 2>/dev/null; kill $runner 2>/dev/null
wait $runner 2>/dev/null
linha=$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' resultado.txt | tail -1)
total=$(echo "$linha" | sed -E 's/.*Total: ([0-9]+).*/\1/')
falhas=$(echo "$linha" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
erros=$(echo "$linha" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
[ -z "$total" ] && { echo "0 passed, 1 failed"; exit 1; }
falhas=$(( ${falhas:-0} + ${erros:-0} ))
echo "$(( total - falhas )) passed, $falhas failed"
[ "$falhas" = 0 ]
