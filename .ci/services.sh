#!/bin/bash
# Starts what the suite needs on this machine, all on 127.0.0.1: MariaDB with the schema
# (.ci/mariadb.sh) and the server stand-ins from stubs/ (built by the solution).
set -e
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
[ -n "$KEEP_DB" ] || bash "$ROOT/.ci/mariadb.sh"   # KEEP_DB=1: start the stand-ins only
# A new database starts the door system afresh too: its service and the local card files that
# 024 keeps per guest code (the codes repeat with the customer ids), and the program folder's
# caches, such as the letters cached by id (the ids repeat too).
[ -n "$KEEP_DB" ] || { pkill -f EmployeeService.dll && sleep 1; rm -rf /tmp/telnorex /var/lib/presysfolder; }
mkdir -p /var/lib/presysfolder/log /var/lib/presysfolder/zenvanex/bookdirect.example/zenvanex/defaultdocuments /var/lib/smtpsink
# A printer queue: Mono prints and previews only when one is installed. cups-pdf writes the
# pages as PDF files (~/PDF), the plainest printer this machine has.
if ! lpstat -d 2>/dev/null | grep -q PDF; then
  (cupsd || true); sleep 1
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_noopt.ppd && lpadmin -d PDF
fi
start() { # name port command...
  local name=$1 port=$2; shift 2
  if ! (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; then
    (nohup "$@" >"/tmp/$name.log" 2>&1 &)
    for i in $(seq 1 30); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.5; done
  fi
}
dotnet build "$ROOT/stubs/SmtpSink/SmtpSink.vbproj" -v q -nologo >/dev/null
start smtpsink 2525 dotnet "$ROOT/stubs/SmtpSink/bin/Debug/SmtpSink.dll" 2525 /var/lib/smtpsink refused.example
# 011 sends on the standard port.
start smtpsink25 25 dotnet "$ROOT/stubs/SmtpSink/bin/Debug/SmtpSink.dll" 25 /var/lib/smtpsink refused.example
dotnet build "$ROOT/stubs/EmployeeService/EmployeeService.vbproj" -v q -nologo >/dev/null
start employeeservice 27030 dotnet "$ROOT/stubs/EmployeeService/bin/Debug/EmployeeService.dll" 27030
dotnet build "$ROOT/stubs/AxisCamera/AxisCamera.vbproj" -v q -nologo >/dev/null
start axiscamera 27040 dotnet "$ROOT/stubs/AxisCamera/bin/Debug/AxisCamera.dll" axis axispass 27040,27041
dotnet build "$ROOT/stubs/CompuBonus/CompuBonus.vbproj" -v q -nologo >/dev/null
start compubonus 27020 dotnet "$ROOT/stubs/CompuBonus/bin/Debug/CompuBonus.dll" 27020 velsarix velsarix
mkdir -p /var/lib/phonesystem/cdr /var/lib/webmodule
dotnet build "$ROOT/stubs/PhoneSystem/PhoneSystem.vbproj" -v q -nologo >/dev/null
start phonesystem 27060 dotnet "$ROOT/stubs/PhoneSystem/bin/Debug/PhoneSystem.dll" 27060
dotnet build "$ROOT/stubs/WebModule/WebModule.vbproj" -v q -nologo >/dev/null
start webmodule 27061 dotnet "$ROOT/stubs/WebModule/bin/Debug/WebModule.dll" 27061 /var/lib/webmodule
mkdir -p /var/lib/catserver
dotnet build "$ROOT/stubs/CatServer/CatServer.vbproj" -v q -nologo >/dev/null
start catserver 27010 dotnet "$ROOT/stubs/CatServer/bin/Debug/CatServer.dll" 27010 /var/lib/catserver/prints.log
dotnet build "$ROOT/stubs/IcyPosts/IcyPosts.vbproj" -v q -nologo >/dev/null
start icyposts 27011 dotnet "$ROOT/stubs/IcyPosts/bin/Debug/IcyPosts.dll" 27011 icy icy
dotnet build "$ROOT/stubs/LicenceServer/LicenceServer.vbproj" -v q -nologo >/dev/null
start licenceserver 27070 dotnet "$ROOT/stubs/LicenceServer/bin/Debug/LicenceServer.dll" 27070
# Postal codes, camping barometer and speed test; 27092 opens last.
dotnet build "$ROOT/stubs/WebServices/WebServices.vbproj" -v q -nologo >/dev/null
start webservices 27092 dotnet "$ROOT/stubs/WebServices/bin/Debug/WebServices.dll" 27090 27091 27092 /var/lib/campingbarometer
echo "stand-ins ready"
