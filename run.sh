#!/usr/bin/env bash
# Installs what is missing, builds QsDemoDownloader, its tests and the stand-in installer, and serves
# the stand-in download site on 127.0.0.1:8718 while it runs:
#   bash run.sh test    runs the tests
#   bash run.sh start   starts the program, pointed at the stand-in site
set -euo pipefail
cd "$(dirname "$0")"
packages="mono-devel libmono-system-windows-forms4.0-cil xvfb xauth"
dpkg -s $packages >/dev/null 2>&1 || { apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y $packages; }
dotnet build tests
dotnet build stubs/installer

# The stand-in site: File_download/cd-top18.exe, the stand-in installer padded so that the bar has work to show.
mkdir -p stubs/site/File_download
cp stubs/installer/bin/Debug/net48/cd-top18.exe stubs/site/File_download/
truncate -s "$([ "${1:-}" = start ] && echo 200M || echo 300K)" stubs/site/File_download/cd-top18.exe
python3 -m http.server 8718 --bind 127.0.0.1 --directory stubs/site >/dev/null 2>&1 &
trap "kill $!" EXIT
until (echo >/dev/tcp/127.0.0.1/8718) 2>/dev/null; do sleep 0.2; done

run() { if [ -n "${DISPLAY:-}" ]; then mono "$@"; else xvfb-run -a mono "$@"; fi; }
if [ "${1:-}" = start ]; then
    cd src/bin/Debug/net48
    sed -i 's|<value>http://[^/]*/|<value>http://127.0.0.1:8718/|' QsDemoDownloader.exe.config
    run QsDemoDownloader.exe
else
    run "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
        tests/bin/Debug/net48/QsDemoDownloader.Tests.dll -parallel none
fi
