#!/usr/bin/env bash
# Starts MiraZo under Mono, with the stand-ins it talks to on loopback:
# - builds MiraZo and the stand-ins if they are not built yet;
# - starts the SQL Server stand-in on 127.0.0.1,2301 if nothing listens there (data: $POS_DATA/sql);
# - at the first run, creates the database 'melratra' on it from MiraZo's schema script, as one batch
#   as frmConnection's Create Database runs it, and points its settings_api at the web stand-in;
# - starts the web stand-in (licence server, which refuses every serial; schedule service) on 127.0.0.1:2380;
# - starts the card-payment server stand-in only when MiraZo's saved settings choose the OCPayment
#   processor (it reads its database from HKCU\SOFTWARE\OCPP);
# - runs MiraZo in its bin folder (MONO_IOMAP=all), inside xvfb-run when there is no DISPLAY.
# The first window is frmConnection: enter server 127.0.0.1,2301, database melratra, user sa (any password)
# and a terminal under Advanced. Activation then stays in force (frmActivation); nothing here writes it.
# The stand-ins keep running after MiraZo ends (their pids are in $POS_DATA/*.pid).
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
data=${POS_DATA:-${XDG_DATA_HOME:-$HOME/.local/share}/pos-standins}
bin=$root/007_MiraZo/src/bin/Debug
sql=$root/stubs/SqlServer/bin/Debug/SqlServerStandIn.dll
web=$root/stubs/WebApi/bin/Debug/WebApiStandIn.dll
mkdir -p "$data"

[ -f "$bin/MiraZo.exe" ] || dotnet build "$root/007_MiraZo/src" -nologo -v q
[ -f "$sql" ] || dotnet build "$root/stubs/SqlServer" -nologo -v q
[ -f "$web" ] || dotnet build "$root/stubs/WebApi" -nologo -v q

listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
# start NAME PORT COMMAND...: runs the command in the background unless the port is taken, then waits for it.
start() {
  local name=$1 port=$2; shift 2
  listening "$port" && return 0
  nohup "$@" >"$data/$name.log" 2>&1 &
  echo $! >"$data/$name.pid"
  for _ in $(seq 100); do listening "$port" && return 0; sleep 0.1; done
  echo "$name did not start; see $data/$name.log" >&2; return 1
}

start sqlserver 2301 dotnet "$sql" --port 2301 --data "$data/sql"
start webapi 2380 dotnet "$web" --port 2380 --data "$data/webapi.json"

if [ ! -f "$data/sql/melratra.db" ]; then
  csharp -r:System.Data -e '
    var c = new System.Data.SqlClient.SqlConnection("server=127.0.0.1,2301;uid=sa;pwd=standin;database=master");
    c.Open();
    new System.Data.SqlClient.SqlCommand("CREATE DATABASE [melratra]", c).ExecuteNonQuery();
    c.ChangeDatabase("melratra");
    new System.Data.SqlClient.SqlCommand(System.IO.File.ReadAllText("'"$root"'/007_MiraZo/src/Resources/Scripts/txtScript.sql"), c).ExecuteNonQuery();
    new System.Data.SqlClient.SqlCommand("INSERT INTO settings_api (api_url) VALUES (@url)", c) { Parameters = { new System.Data.SqlClient.SqlParameter("@url", "127.0.0.1:2380/") } }.ExecuteNonQuery();
    c.Close();' >/dev/null
  echo "database melratra created on 127.0.0.1,2301"
fi

if find "${XDG_DATA_HOME:-$HOME/.local/share}" -path '*MiraZo*' -name user.config -exec grep -A1 'name="credit_processor"' {} + 2>/dev/null | grep -q OCPayment; then
  pgrep -f "PaymentServer.exe" >/dev/null || { nohup mono "$root/stubs/PaymentServer/bin/Debug/PaymentServer.exe" >"$data/payment.log" 2>&1 & echo $! >"$data/payment.pid"; }
fi

cd "$bin"
mkdir -p logs
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono MiraZo.exe; else exec xvfb-run -a mono MiraZo.exe; fi
