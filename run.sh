#!/usr/bin/env bash
# Starts what a program needs on this machine, then the program:
#   MariaDB on 127.0.0.1 (data in build/mariadb), the two databases loaded from db/ when missing,
#   the SQL Server stand-in (stubs/SqlServer), the SMTP stand-in (stubs/Smtp, messages into build/mail as .eml),
#   conres/conacc and SMTP/Port in every <exe>.config under build/app,
#   and the program under Mono (under Xvfb when there is no display).
# Usage: ./run.sh --services-only
#        ./run.sh Main
#        ./run.sh ReservationSystem "1:1:2024/01/31:CALDANIX/VB/PROJ/002"
# Environment: MARIADB_PORT (3307), TDS_PORT (1433), SMTP_PORT (2525), APP_DIR (build/app).
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
BUILD=$ROOT/build
APP=${APP_DIR:-$BUILD/app}
DATA=$BUILD/mariadb
SOCK=$DATA/mysqld.sock
DB_PORT=${MARIADB_PORT:-3307}
TDS_PORT=${TDS_PORT:-1433}
TDS_DIR=$BUILD/sqlserver
SMTP_PORT=${SMTP_PORT:-2525}
SMTP_DIR=$BUILD/smtp
MAIL=$BUILD/mail
SQL=(mariadb --no-defaults -S "$SOCK" -uroot)

start_mariadb() {
  if mariadb-admin --no-defaults -S "$SOCK" -uroot ping >/dev/null 2>&1; then return; fi
  mkdir -p "$DATA"
  if [ ! -d "$DATA/data/mysql" ]; then
    mariadb-install-db --no-defaults --datadir="$DATA/data" --user=root \
      --auth-root-authentication-method=normal --skip-test-db >"$DATA/install.log" 2>&1
  fi
  setsid mariadbd --no-defaults --datadir="$DATA/data" --socket="$SOCK" --pid-file="$DATA/mysqld.pid" \
    --port="$DB_PORT" --bind-address=127.0.0.1 --user=root --lower-case-table-names=1 \
    --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci --sql-mode=NO_ENGINE_SUBSTITUTION \
    --skip-log-bin --log-error="$DATA/mysqld.err" </dev/null >/dev/null 2>&1 &
  for _ in $(seq 60); do
    mariadb-admin --no-defaults -S "$SOCK" -uroot ping >/dev/null 2>&1 && return
    sleep 0.5
  done
  echo "MariaDB did not start, see $DATA/mysqld.err" >&2; exit 1
}

# The admin password is stored as Main's frmLogin compares it: clscryptor.EnCrypt(password, key & UCase(user)).
set_admin_password() {
  local dll
  dll=$(find "$APP" "$BUILD" -name DotnetEncoding.dll -print -quit 2>/dev/null || true)
  if [ -z "$dll" ]; then echo "DotnetEncoding.dll not built yet: admin password left empty" >&2; return; fi
  local hex
  hex=$(csharp -r:"$dll" -e 'var s = new DotnetEncoding.clscryptor().EnCrypt("admin", "<ENCRYPTION-KEY>" + "admin".ToUpper()); print(BitConverter.ToString(System.Text.Encoding.UTF8.GetBytes(s)).Replace("-", ""));' | tail -1)
  "${SQL[@]}" -e "update accounts.users set UserPwd = convert(unhex('$hex') using utf8mb4) where UserID = 1 and CompanyID = 1;
                  update reservation.userheader set UserPwd = convert(unhex('$hex') using utf8mb4) where UserID = 1 and CompanyID = 1;"
}

load_databases() {
  if [ -n "$("${SQL[@]}" -N -e "show databases like 'reservation'")" ]; then return; fi
  for f in reservation accounts views procs seed mirror; do
    "${SQL[@]}" <"$ROOT/db/$f.sql"
  done
  set_admin_password
}

start_standin() {
  if (exec 3<>/dev/tcp/127.0.0.1/"$TDS_PORT") 2>/dev/null; then return; fi
  if [ ! -f "$TDS_DIR/SqlServer.dll" ] || [ -n "$(find "$ROOT/stubs/SqlServer" -newer "$TDS_DIR/SqlServer.dll" -name '*.cs' -print -quit)" ]; then
    dotnet build "$ROOT/stubs/SqlServer/SqlServer.csproj" -c Release -o "$TDS_DIR" -nologo -v q >"$BUILD/sqlserver-build.log" 2>&1
  fi
  TDS_PORT=$TDS_PORT TDS_MYSQL_SOCKET=$SOCK TDS_MYSQL_USER=root \
    setsid dotnet "$TDS_DIR/SqlServer.dll" </dev/null >"$BUILD/sqlserver.log" 2>&1 &
  for _ in $(seq 60); do
    grep -q listening "$BUILD/sqlserver.log" 2>/dev/null && return
    sleep 0.5
  done
  echo "SQL Server stand-in did not start, see $BUILD/sqlserver.log" >&2; exit 1
}

start_smtp() {
  if (exec 3<>/dev/tcp/127.0.0.1/"$SMTP_PORT") 2>/dev/null; then return; fi
  if [ ! -f "$SMTP_DIR/Smtp.dll" ] || [ -n "$(find "$ROOT/stubs/Smtp" -newer "$SMTP_DIR/Smtp.dll" -name '*.cs' -print -quit)" ]; then
    dotnet build "$ROOT/stubs/Smtp/Smtp.csproj" -c Release -o "$SMTP_DIR" -nologo -v q >"$BUILD/smtp-build.log" 2>&1
  fi
  setsid dotnet "$SMTP_DIR/Smtp.dll" "$SMTP_PORT" "$MAIL" </dev/null >"$BUILD/smtp.log" 2>&1 &
  for _ in $(seq 60); do
    grep -q listening "$BUILD/smtp.log" 2>/dev/null && return
    sleep 0.5
  done
  echo "SMTP stand-in did not start, see $BUILD/smtp.log" >&2; exit 1
}

# conres/conacc as mdlReservation and Module1 read them (appSettings, user=;database=;pwd=;server=),
# SMTP/Port as Main's frmConfig writes them and lib/Email's MailSettings reads them.
write_config() {
  local cfg=$1 server=127.0.0.1
  [ "$TDS_PORT" = 1433 ] || server="127.0.0.1,$TDS_PORT"
  local res="user=sa;database=reservation;pwd=sa;server=$server"
  local acc="user=sa;database=accounts;pwd=sa;server=$server"
  if [ ! -f "$cfg" ]; then
    printf '<?xml version="1.0" encoding="utf-8"?>\n<configuration>\n  <appSettings>\n  </appSettings>\n</configuration>\n' >"$cfg"
  fi
  grep -q '<appSettings' "$cfg" || sed -i 's#</configuration>#  <appSettings>\n  </appSettings>\n</configuration>#' "$cfg"
  sed -i 's#<appSettings */>#<appSettings>\n  </appSettings>#' "$cfg"
  for kv in "conres|$res" "conacc|$acc" "SMTP|127.0.0.1" "Port|$SMTP_PORT"; do
    local k=${kv%%|*} v=${kv#*|}
    if grep -q "key=\"$k\"" "$cfg"; then
      sed -i "s#<add key=\"$k\" value=\"[^\"]*\"#<add key=\"$k\" value=\"$v\"#" "$cfg"
    else
      sed -i "s#<appSettings>#<appSettings>\n    <add key=\"$k\" value=\"$v\" />#" "$cfg"
    fi
  done
}

start_mariadb
load_databases
start_standin
start_smtp
if [ -d "$APP" ]; then
  while IFS= read -r exe; do write_config "$exe.config"; done < <(find "$APP" -iname '*.exe')
fi
[ "${1:-}" = "--services-only" ] && exit 0

name=${1:?usage: run.sh --services-only | run.sh PROGRAM [ARGUMENT]}
shift
exe=$(find "$APP" -iname "$name.exe" -print -quit)
[ -n "$exe" ] || { echo "$name.exe not found under $APP" >&2; exit 1; }
cd "$(dirname "$exe")"
export MONO_IOMAP=all LANG=en_GB.UTF-8
# a program started by another through a backslash path (Admin\Admin.exe) finds its libraries through MONO_PATH
MONO_PATH=$(find "$APP" -iname '*.exe' -printf '%h\n' | sort -u | paste -sd:)
export MONO_PATH
if [ -n "${DISPLAY:-}" ]; then exec mono "$exe" "$@"; fi
exec xvfb-run -a mono "$exe" "$@"
