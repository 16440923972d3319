#!/bin/bash
# Starts what the programs talk to on this machine, each a stand-in or a served server:
# MariaDB (stubs/mariadb), the VELRANEX stand-in on 127.0.0.1:2288 (stubs/velranex),
# an FTP server on 127.0.0.1:21 (python3-pyftpdlib, FTP_Login/FTP_Password of the seed) and the
# mobile server stand-in for Server_URL on 127.0.0.1:8000 (stubs/mobile-server), both on /var/tmp/bravazo-www.
set -e
here=$(cd "$(dirname "$0")" && pwd)
"$here/mariadb/start-db.sh"
www=/var/tmp/bravazo-www; mkdir -p "$www/uploads/message" "$www/DMLog"
dotnet build -v q -nologo "$here/velranex/velranex.vbproj" >/dev/null
port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
port_open 2288 || setsid mono "$here/velranex/bin/Debug/net48/velranex.exe" >/var/tmp/velranex.log 2>&1 < /dev/null &
port_open 21 || setsid /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -u ftpuser -P ftppass -d "$www" -w >/var/tmp/ftp.log 2>&1 < /dev/null &
port_open 8000 || (cd "$www" && setsid /usr/bin/python3 "$here/mobile-server/mobile-server.py" >/var/tmp/http.log 2>&1 < /dev/null &)
for p in 2288 21 8000; do for i in $(seq 50); do port_open $p && break; sleep 0.2; done; done
echo "servers up: MariaDB 3306, VELRANEX 2288, FTP 21, mobile server 8000 ($www)"
