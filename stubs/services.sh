# Sourced by ./start and tests/run from the repository's root: starts what AppAssist needs on
# this machine and, on exit, stops what it started.
# - MariaDB, standing in for the accounting software's MySQL server, with stubs/sample.sql
#   loaded into this financial year's database (sas + label) and last year's, and the user
#   assist / assist123 that the program logs in with.
# - The online stand-in (stubs/OnlineServer) on 127.0.0.1:8088, writing into a temp folder
#   (ASSIST_ONLINE_FOLDER), with ASSIST_SERVER_URL and ASSIST_ORDERS_URL pointing the program
#   at it.
# - With no DISPLAY: Xvfb and trayer, a system tray for the NotifyIcon.
# - The per-user Run key, which Windows always has and Mono's registry lacks, for "Run At
#   Windows Startup".
STARTED_PIDS=()
STARTED_MARIADB=
stop_started() {
  for pid in "${STARTED_PIDS[@]}"; do kill "$pid" 2>/dev/null || true; done
  if [ -n "$STARTED_MARIADB" ]; then service mariadb stop >/dev/null 2>&1 || true; fi
}
trap stop_started EXIT

# The year label of GetFinancialYear: April to March, both years run together.
financial_year() {
  local y m
  y=$(date -d "$1" +%Y); m=$(date -d "$1" +%-m)
  if [ "$m" -ge 4 ]; then echo "$y$((y + 1))"; else echo "$((y - 1))$y"; fi
}
CURRENT_YEAR=$(financial_year today)
LAST_YEAR=$(financial_year "1 year ago")
export ASSIST_DB_USER=assist ASSIST_DB_PASS=assist123

mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run

start_mariadb() {
  if ! mysqladmin ping >/dev/null 2>&1; then
    service mariadb start >/dev/null
    STARTED_MARIADB=1
  fi
  local year
  for year in "$CURRENT_YEAR" "$LAST_YEAR"; do
    if ! mysql -e "USE sas$year" 2>/dev/null; then
      mysql -e "CREATE DATABASE sas$year" && mysql "sas$year" < stubs/sample.sql
    fi
  done
  mysql -e "CREATE USER IF NOT EXISTS '$ASSIST_DB_USER'@'localhost' IDENTIFIED BY '$ASSIST_DB_PASS';
    CREATE USER IF NOT EXISTS '$ASSIST_DB_USER'@'127.0.0.1' IDENTIFIED BY '$ASSIST_DB_PASS';
    GRANT ALL ON \`sas%\`.* TO '$ASSIST_DB_USER'@'localhost';
    GRANT ALL ON \`sas%\`.* TO '$ASSIST_DB_USER'@'127.0.0.1';"
}

start_online_server() {
  local port=8088
  dotnet build stubs/OnlineServer -nologo -v q >/dev/null
  export ASSIST_ONLINE_FOLDER
  ASSIST_ONLINE_FOLDER=$(mktemp -d)
  mono stubs/OnlineServer/bin/Debug/net48/OnlineServer.exe "$port" "$ASSIST_ONLINE_FOLDER" >/dev/null &
  STARTED_PIDS+=($!)
  until (echo >"/dev/tcp/127.0.0.1/$port") 2>/dev/null; do sleep 0.2; done
  export ASSIST_SERVER_URL="http://127.0.0.1:$port/Api/"
  export ASSIST_ORDERS_URL="http://127.0.0.1:$port/api/helpers/getCompOrders.php"
  echo "Online stand-in on 127.0.0.1:$port; OTPs it sends: $ASSIST_ONLINE_FOLDER/outbox.txt"
}

start_display() {
  [ -n "${DISPLAY:-}" ] && return 0
  local n=99
  while [ -e "/tmp/.X11-unix/X$n" ]; do n=$((n + 1)); done
  Xvfb ":$n" -screen 0 1280x800x24 >/dev/null 2>&1 &
  STARTED_PIDS+=($!)
  export DISPLAY=":$n"
  while [ ! -e "/tmp/.X11-unix/X$n" ]; do sleep 0.2; done
  trayer --edge bottom --align right --widthtype pixel --width 160 --height 24 >/dev/null 2>&1 &
  STARTED_PIDS+=($!)
}
