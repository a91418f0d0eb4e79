#!/usr/bin/env bash
# Starts the print spooler winprtspl under Mono on its own (MiraZo also starts it, from its own folder):
# - builds it if needed, starts the SQL Server stand-in on 127.0.0.1,2301 if nothing listens there
#   (data: $POS_DATA/sql, as scripts/start-mirazo.sh);
# - runs winprtspl in its bin folder with the OPOS stand-ins' device folder opos/ there (a device named N
#   is there when opos/N.txt exists; what it prints is appended to that file): Receipt and Drawer are made;
# - inside xvfb-run when there is no DISPLAY. Errors go to logs/ there.
# It reads its database from HKCU\SOFTWARE\MELRATRA (written by MiraZo's frmConnection) and prints what
# printer_receipts holds for the printer and drawer names set in its settings window.
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
data=${POS_DATA:-${XDG_DATA_HOME:-$HOME/.local/share}/pos-standins}
bin=$root/014_winprtspl/src/bin/Debug
sql=$root/stubs/SqlServer/bin/Debug/SqlServerStandIn.dll
mkdir -p "$data"

[ -f "$bin/winprtspl.exe" ] || dotnet build "$root/014_winprtspl/src" -nologo -v q
[ -f "$sql" ] || dotnet build "$root/stubs/SqlServer" -nologo -v q

listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
if ! listening 2301; then
  nohup dotnet "$sql" --port 2301 --data "$data/sql" >"$data/sqlserver.log" 2>&1 &
  echo $! >"$data/sqlserver.pid"
  for _ in $(seq 100); do listening 2301 && break; sleep 0.1; done
fi

cd "$bin"
mkdir -p logs opos
touch opos/Receipt.txt opos/Drawer.txt
export OPOS_STANDIN_DIR=$PWD/opos MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono winprtspl.exe; else exec xvfb-run -a mono winprtspl.exe; fi
