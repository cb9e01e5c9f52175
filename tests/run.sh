#!/usr/bin/env bash
# Builds everything and runs all tests: bash tests/run.sh  (from the repository root)
set -euo pipefail
cd "$(dirname "$0")/.."
ROOT=$PWD
dotnet build CALDEMEX.slnx -c Debug -nologo -v q
export LANG=tr_TR.UTF-8 MONO_IOMAP=all
WORK=$(mktemp -d)
PIDS=()
cleanup() { for p in "${PIDS[@]:-}"; do [ -n "$p" ] && kill "$p" 2>/dev/null || true; done; rm -rf "$WORK"; }
trap cleanup EXIT
# stand-in servers the tests need (started here, stopped on exit)
if [ -f stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll ]; then
  dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll "$WORK/sql" > "$WORK/sql.log" 2>&1 & PIDS+=($!)
  for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
fi
if [ -f stubs/WebServices/bin/Debug/net10.0/WebServices.dll ]; then
  export WEBSERVICES_DATA="$WORK/web" WEBSERVICES_PORT=8099
  dotnet stubs/WebServices/bin/Debug/net10.0/WebServices.dll "$WEBSERVICES_DATA" "$WEBSERVICES_PORT" > "$WORK/web.log" 2>&1 & PIDS+=($!)
  for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$WEBSERVICES_PORT) 2>/dev/null && break; sleep 0.2; done
fi
# the FTP server the backup job uploads to (Debian's python3-pyftpdlib)
export FTP_DATA="$WORK/ftp" FTP_PORT=2121
mkdir -p "$FTP_DATA"
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$FTP_PORT" -w -u caldemex -P yedek -d "$FTP_DATA" > "$WORK/ftp.log" 2>&1 & PIDS+=($!)
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$FTP_PORT) 2>/dev/null && break; sleep 0.2; done
RUNNER_DIR=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)
PASS=0; FAIL=0; RC=0
# each test class runs in a process of its own: the forms' default instances and the one shared
# connection stay within the class that made them
for t in CALDEMEX ElroVan; do
  BIN=tests/$t.Tests/bin/Debug/net48
  # the runner sits beside the tests, so that Application.StartupPath is the tests' folder
  cp "$RUNNER_DIR"/xunit.console.exe* "$RUNNER_DIR"/xunit.runner.*.dll "$BIN"/
  for c in $(grep -l "<Fact" tests/$t.Tests/*.vb | xargs sed -n 's/^Public Class \([A-Za-z0-9_]*\).*/\1/p'); do
    OUT="$WORK/$t.$c.out"
    # the summary line decides: Mono's libgdiplus may crash while the process exits after it
    (cd "$BIN" && MONO_DEBUG=no-gdb-backtrace xvfb-run -a timeout -k 10 600 mono xunit.console.exe $t.Tests.dll -noappdomain -parallel none -noshadow -class "$t.Tests.$c") 2>&1 | tee "$OUT" || true
    L=$(grep -E "^ *$t.Tests +Total:" "$OUT" | tail -1 || true)
    T=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$L"); F=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$L")
    E=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$L"); S=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$L")
    [[ "$T" =~ ^[0-9]+$ ]] || { RC=1; echo "$t.Tests.$c: no result"; continue; }
    PASS=$((PASS + T - F - E - S)); FAIL=$((FAIL + F + E))
  done
done
[ "$FAIL" -eq 0 ] || { echo "--- SQL Server stand-in log (last lines) ---"; tail -n 40 "$WORK/sql.log" 2>/dev/null || true; }
echo "$PASS passed, $FAIL failed"
[ "$FAIL" -eq 0 ] && [ "$RC" -eq 0 ]
