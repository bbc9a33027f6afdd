#!/usr/bin/env bash
# 宛名書き住所録: installs what is missing, builds the program, its stand-ins and its tests, then
#   bash run.sh start   starts the program in the working folder run/ (with the stand-ins it needs)
#   bash run.sh test    runs the tests against stand-ins of their own
set -eu
cd "$(dirname "$0")"
top=$PWD
if ! dpkg -s mono-complete xvfb xauth gss-ntlmssp cups printer-driver-cups-pdf python3-aiosmtpd >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends mono-complete xvfb xauth gss-ntlmssp cups printer-driver-cups-pdf python3-aiosmtpd fonts-noto-cjk
fi
dotnet build -c Release -v q -nologo stubs/SqlServer/SqlServer.vbproj
dotnet build -c Release -v q -nologo src/part.vbproj
dotnet build -c Release -v q -nologo stubs/Excel/Excel.vbproj
cp stubs/Excel/bin/Release/net48/ExcelStandIn.dll src/bin/Release/net48/
# CUPS with a PDF printer, for the print dialog and the default printer
pgrep -x cupsd >/dev/null || cupsd
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
export MONO_IOMAP=all NTLM_USER_FILE=$top/stubs/SqlServer/ntlm_user
sqlserver=$top/stubs/SqlServer/bin/Release/net10.0/SqlServer.dll
listening() { (echo > "/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
wait_for() { for _ in $(seq 100); do listening "$1" && return 0; sleep 0.2; done; echo "port $1 did not open" >&2; return 1; }
free_port() { python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])'; }

case "${1:-start}" in
test)
  dotnet build -c Release -v q -nologo tests/住所録.Tests.vbproj
  work=$(mktemp -d)
  sql_port=$(free_port)
  dotnet "$sqlserver" "$sql_port" "$work/RDB.sqlite" src/RDB.sql > "$work/sqlserver.log" 2>&1 &
  pids=$!
  smtp_port=$(free_port)
  /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$smtp_port" -c aiosmtpd.handlers.Mailbox "$work/mail" > "$work/smtp.log" 2>&1 &
  pids="$pids $!"
  trap 'kill $pids 2>/dev/null; rm -rf "$work"' EXIT
  wait_for "$sql_port"
  wait_for "$smtp_port"
  # the user's application data folder, where the mail setting lives, is the tests' own
  export ADDRESSBOOK_SMTP_PORT=$smtp_port ADDRESSBOOK_MAILBOX=$work/mail XDG_CONFIG_HOME=$work/config
  ADDRESSBOOK_SQLSERVER=127.0.0.1,$sql_port xvfb-run -a dotnet test tests/住所録.Tests.vbproj -c Release --no-build
  ;;
start)
  mkdir -p run/C:
  if ! listening 1433; then
    nohup dotnet "$sqlserver" 1433 run/RDB.sqlite src/RDB.sql > run/sqlserver.log 2>&1 &
    wait_for 1433
  fi
  if ! listening 2525; then
    nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox run/mail > run/smtp.log 2>&1 &
    wait_for 2525
  fi
  cd run
  exec mono ../src/bin/Release/net48/住所録.exe
  ;;
*) echo "usage: bash run.sh start|test" >&2; exit 2 ;;
esac
