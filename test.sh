#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests under Mono inside Xvfb.
# Prints "N passed, N failed" last; exits non-zero when the build or a test fails.
set -uo pipefail
cd "$(dirname "$0")"
dotnet build tests/FHERPSYS.Tests.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')
# The runner runs from the tests' folder, so the program's Application.StartupPath is that folder.
out=tests/bin/Debug/net48
cp "$packages"/xunit.runner.console/2.9.3/tools/net472/* "$out"/
runner="$out/xunit.console.exe"
# no-gdb-backtrace: a native crash does not wait for gdb in Mono's crash dump.
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf" MONO_DEBUG=no-gdb-backtrace
log=$(mktemp)
for attempt in 1 2 3; do
  # A hung run dumps its threads (SIGQUIT) after 15 minutes and is killed 30 s later.
  xvfb-run -a -s "-screen 0 1920x1200x24" timeout -s QUIT -k 30 900 mono "$PWD/$runner" "$out/FH_ERP_SYS.Tests.dll" -noshadow -noappdomain -parallel none "$@" 2>&1 | tee "$log" &
  # Mono can hang after the summary (form finalizers at exit) or in its own crash report (malloc
  # after heap corruption): such a run is ended 20 s later, with the SQL Server stand-in it started.
  while kill -0 $! 2>/dev/null; do
    if grep -qE "Native Crash Reporting|Total: [0-9]+" "$log"; then
      for i in 1 2 3 4 5 6 7 8 9 10; do kill -0 $! 2>/dev/null && sleep 2; done
      kill -0 $! 2>/dev/null && { pkill -KILL -f "^mono $PWD/$runner"; pkill -f "$PWD/$out/SqlServer.exe"; }
    fi
    sleep 2
  done
  wait
  # libgdiplus can abort in its font code (double free, heap corruption); such a run has no
  # summary and is run again.
  grep -qE "Total: [0-9]+" "$log" || ! grep -q "Native Crash Reporting" "$log" && break
  echo "test run $attempt ended in a native crash of Mono; running again"
done
summary=$(grep -E "Total: [0-9]+" "$log" | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$summary")
rm -f "$log"
if [ -z "$summary" ]; then echo "0 passed, 1 failed"; exit 1; fi
failed=$((failed + errors))
echo "$((total - failed - skipped)) passed, $failed failed"
[ "$failed" -eq 0 ]
