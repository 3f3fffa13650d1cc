#!/usr/bin/env bash
# Stand-in for the vendor's RENBEDOR web service: builds it and starts it on 127.0.0.1 in the background.
#   bash stubs/Service/start.sh [port]     (default 8765; "stop" ends the server this script started)
# Host/ serves it in place of Debian's xsp4, which no longer starts on Mono 6.8 (see Host/Host.vb).
# The program and the tests reach it through
#   RENBEDOR_SERVICE_URL=http://127.0.0.1:<port>/RENBEDORPruef.asmx
#   RENBEDOR_GETFILE_URL=http://127.0.0.1:<port>/getit.aspx
set -e
cd "$(dirname "$0")"
# a server started here before is ended first, so the new build is the one served
[ -f host.pid ] && kill "$(cat host.pid)" 2>/dev/null && sleep 1 || true
rm -f host.pid
[ "$1" = "stop" ] && exit 0
port=${1:-8765}
url="http://127.0.0.1:$port/RENBEDORPruef.asmx"
dotnet build QuadeRexService.vbproj -nodeReuse:false -v q -nologo >/dev/null
dotnet build Host/QuadeRexServiceHost.vbproj -nodeReuse:false -v q -nologo >/dev/null
# the update file: Update/ (a stand-in for the installer) built with the version and name of Versionen.xml
version=$(sed -n 's:.*<strPruefVersion>\(.*\)</strPruefVersion>.*:\1:p' App_Data/Versionen.xml | head -1)
datei=$(sed -n 's:.*<strDatei>\(.*\)</strDatei>.*:\1:p' App_Data/Versionen.xml | head -1)
dotnet build Update/RENBEDORPruefUpdate.vbproj -nodeReuse:false -v q -nologo -p:InformationalVersion="$version" >/dev/null
mkdir -p App_Data/Updates
cp Update/bin/RENBEDORPruefUpdate.exe "App_Data/Updates/$datei"
nohup mono bin/QuadeRexServiceHost.exe . "$port" >host.log 2>&1 &
echo $! >host.pid
for i in $(seq 1 60); do
  curl -s -f -o /dev/null -m 20 "$url?wsdl" && break
  sleep 1
done
curl -s -f -o /dev/null -m 20 "$url?wsdl" || { echo "service stand-in did not start, see stubs/Service/host.log" >&2; exit 1; }
echo "RENBEDOR service stand-in: $url"
