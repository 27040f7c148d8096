#!/bin/bash
# Stand-in for what a 20-20 design program installation leaves on a machine, for both parts of the
# order form: the folders the code builds from ProgramFiles, ProgramData and USERPROFILE (all under
# ROOT), the catalog's Report\ReportDB.mdb (SQLite: ReportDB.sql and the sample prices, made once, so
# the saved order header outlives a restart; delete ROOT to start anew),
# OptDialog.xml, the remoting file, the API assemblies in Bin\System, the registry values, the
# Excel-installed key (left out with NO_EXCEL=1), the mail host names mapped to this machine and
# a local SMTP server (smtp.py) keeping the messages in ROOT/mail.
# Usage: prepare.sh ROOT BINDIR   (BINDIR holds APIManaged.dll and API2020Interface.dll)
set -e
ROOT=$1
BIN=$2
HERE=$(cd "$(dirname "$0")" && pwd)
PF="$ROOT/ProgramFiles/20-20 Technologies"
PD="$ROOT/ProgramData/20-20 Technologies"
DOCS="$ROOT/User/My Documents"

mkdir -p "$PF/Design/2020Reports/IXRORIO" "$PF/Design/Bin/System" "$PD/2020Reports/IXRORIO" "$PD/Tmp" \
  "$PD/Design/Config" "$PD/Cat/Common/IXRORIO1215A/Report" "$ROOT/mail/new" "$ROOT/mail/cur" "$ROOT/mail/tmp" \
  "$DOCS/Dealer 2020 Exports" "$DOCS/RSI 2020 Exports" "$DOCS/Contoso 2020 Exports"
cp "$BIN/APIManaged.dll" "$BIN/API2020Interface.dll" "$PF/Design/Bin/System/"
cp "$HERE/sample/OptDialog.xml" "$PD/2020Reports/IXRORIO/"
cp "$HERE/sample/2020Remote.config" "$PD/Design/Config/"
DB="$PD/Cat/Common/IXRORIO1215A/Report/ReportDB.mdb"
[ -f "$DB" ] || cat "$HERE/../ReportDB.sql" "$HERE/sample/prices.sql" | sqlite3 "$DB"

if [ "${NO_EXCEL:-0}" = 1 ]; then EXCEL='Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("Excel.Application", false);'
else EXCEL='Microsoft.Win32.Registry.SetValue(@"HKEY_CLASSES_ROOT\Excel.Application\CurVer", "", "Excel.Application.16");'; fi
csharp -e "Microsoft.Win32.Registry.SetValue(@\"HKEY_CURRENT_USER\Software\20-20 Technologies\", \"ApplicationPath\", @\"$PF/Design\");
Microsoft.Win32.Registry.SetValue(@\"HKEY_CURRENT_USER\Software\20-20 Technologies\", \"PrefKitRecPath\", @\"$PD/Cat/Common\");
Microsoft.Win32.Registry.SetValue(@\"HKEY_CURRENT_USER\Software\20-20 Technologies\", \"TmpPath\", @\"$PD/Tmp\");
Microsoft.Win32.Registry.SetValue(@\"HKEY_LOCAL_MACHINE\Software\20-20 Design\10.0\Design\", \"DataPath\", @\"$PD/Design\");
$EXCEL"

grep -q "mail.orderdesk.example" /etc/hosts || echo "127.0.0.1 mail.orderdesk.example mail.sender.example" >> /etc/hosts
if ! (exec 3<>/dev/tcp/127.0.0.1/587) 2>/dev/null; then
  # The server's certificate names both mail hosts (its own O, so that cert-sync files it under a
  # name of its own), and Mono's store (of this user) trusts it.
  [ -f "$ROOT/smtp.pem" ] || openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=mail.sender.example/O=Local mail $(date +%s%N)" \
    -addext "subjectAltName=DNS:mail.sender.example,DNS:mail.orderdesk.example" -keyout "$ROOT/smtp.key" -out "$ROOT/smtp.pem" 2>/dev/null
  cert-sync --quiet --user "$ROOT/smtp.pem"
  setsid /usr/bin/python3 "$HERE/smtp.py" "$ROOT/mail" "$ROOT/smtp.pem" "$ROOT/smtp.key" </dev/null >"$ROOT/smtp.log" 2>&1 &
  sleep 2
fi
