#!/bin/bash
# Starts the program: installs what is missing, builds, starts MariaDB and loads database/, starts
# the host stand-ins, writes the settings file when there is none, and runs Aldatec.exe under Mono
# (under xvfb-run when there is no display).
set -e
cd "$(dirname "$0")"
bash .ci/install
dotnet build Aldatec.slnx -c Release -v q -nologo
out=002_Aldatec/src/bin/Release/net48
if [ -f database/load.sh ]; then bash database/load.sh; fi
cfg="$out/AppConfigFiles/ConfigFile.xml"
if [ ! -f "$cfg" ]; then
  # The program's own settings file; it encrypts the plain connection string on first read.
  mkdir -p "$(dirname "$cfg")"
  cat > "$cfg" <<XML
<?xml version="1.0" encoding="utf-8"?>
<Settings>
  <Connection ClientId="Local" isSelected="True"><connectionString>Data Source=127.0.0.1;Initial Catalog=aldatec;User ID=aldatec;Password=aldatec</connectionString></Connection>
</Settings>
XML
fi
export MONO_IOMAP=all
# The outside web hosts and the mail server, on 127.0.0.1 (HTTP 8787, SMTP 2525).
if ! (exec 3<>/dev/tcp/127.0.0.1/8787) 2>/dev/null; then
  mono stubs/HostStandIns/bin/Release/net48/HostStandIns.exe --http 127.0.0.1:8787 --smtp 2525 --data "$PWD/run/hoststandins-data" >/dev/null 2>&1 &
fi
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a mono "$out/Aldatec.exe" "$@"
else
  exec mono "$out/Aldatec.exe" "$@"
fi
