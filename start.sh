#!/usr/bin/env bash
# Starts one part with the stand-ins it needs from stubs/:  bash start.sh caldemex|elrovan [data folder]
# The SQL Server stand-in (127.0.0.1:1433) keeps its databases in <data folder>/sql between runs; the
# web services stand-in (127.0.0.1:8099) keeps what it is sent in <data folder>/web. Both stop with
# the program.
set -euo pipefail
cd "$(dirname "$0")"
PART=${1:-caldemex}
DATA=$(mkdir -p "${2:-$HOME/.caldemex}" && cd "${2:-$HOME/.caldemex}" && pwd)
dotnet build CALDEMEX.slnx -nologo -v q
mkdir -p "$DATA/sql" "$DATA/web" "$DATA/ftp"
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll "$DATA/sql" > "$DATA/sql.log" 2>&1 &
SQL=$!
dotnet stubs/WebServices/bin/Debug/net10.0/WebServices.dll "$DATA/web" 8099 > "$DATA/web.log" 2>&1 &
WEB=$!
# the FTP server the backup job uploads to (Debian's python3-pyftpdlib), files in <data folder>/ftp
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -u caldemex -P yedek -d "$DATA/ftp" > "$DATA/ftp.log" 2>&1 &
FTP=$!
trap 'kill $SQL $WEB $FTP 2>/dev/null || true' EXIT
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
case $PART in
  caldemex)
    cd 001_CALDEMEX/src/bin/Debug/net48
    # the outside web services' addresses point at the stand-in on this machine
    sed -i -e 's#http://www.ozteksms.com#http://127.0.0.1:8099#' -e 's#https://api.mimsoft.com.tr#http://127.0.0.1:8099#' \
      -e 's#https://www.tcmb.gov.tr#http://127.0.0.1:8099#' CALDEMEX.exe.config
    EXE=CALDEMEX.exe ;;
  elrovan)
    cd 002_ElroVan/src/bin/Debug/net48
    EXE=ElroVan.exe ;;
  *) echo "usage: bash start.sh caldemex|elrovan [data folder]"; exit 2 ;;
esac
RUN=()
[ -n "${DISPLAY:-}" ] || RUN=(xvfb-run -a)
LANG=tr_TR.UTF-8 MONO_IOMAP=all "${RUN[@]}" mono "$EXE"
