#!/usr/bin/env bash
# Starts CabXpress 2.0 the way a user does: prepares the machine (setup.sh), builds what is missing,
# starts the server stand-ins (when not already running) and runs the program in
# the device folder. Usage: ./start.sh
set -e
cd "$(dirname "$0")"
./setup.sh
dotnet build -nologo -v q src/BrileVik.vbproj
dotnet build -nologo -v q stubs/TdsStandIn/TdsStandIn.vbproj
# The device: its storage is device/, and the folder named \ inside it is the device root.
mkdir -p "device/\\"
listening() { (exec 3<>"/dev/tcp/localhost/$1") 2>/dev/null; }
if ! listening 1433; then
  dotnet stubs/TdsStandIn/bin/Debug/net10.0/TdsStandIn.dll stubs/cabxpress.db src/cabxpress.sql stubs/sample-data.sql > stubs/database.log 2>&1 &
fi
if ! listening 80; then
  python3 -m http.server 80 --bind 127.0.0.1 --directory stubs/web > stubs/web.log 2>&1 &
fi
for i in $(seq 50); do listening 1433 && listening 80 && break; sleep 0.2; done
cd device
exec mono ../src/bin/Debug/net48/BrileVik.exe
