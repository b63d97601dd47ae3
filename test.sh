#!/bin/bash
# Builds every project and runs all tests under Mono and Xvfb, with the stand-in servers that the
# tests need: stubs/geoip on port 8090 and stubs/reportserver on port 80 (so run it as root).
set -e
cd "$(dirname "$0")"
dotnet build BackEnd.slnx
node stubs/geoip/server.js & node stubs/reportserver/server.js &
trap 'kill $(jobs -p)' EXIT
timeout 30 bash -c 'until curl -s localhost:8090 >/dev/null && curl -s localhost:80 >/dev/null; do sleep 0.2; done'
# The tests run without AppDomains, as Mono can hang unloading one that made HTTP calls. So they
# read the runner's configuration: a copy of the runner gets 002's App.config as its own.
mkdir -p obj/xunit
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* obj/xunit/
cp 002_GeoIP/src/App.config obj/xunit/xunit.console.exe.config
xvfb-run -a mono obj/xunit/xunit.console.exe */tests/bin/Debug/net48/*.Tests.dll -noappdomain -parallel none
