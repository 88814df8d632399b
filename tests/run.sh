#!/usr/bin/env bash
# Installs what a fresh machine lacks, builds the program, its stand-ins and the tests, and runs
# the tests under Xvfb with a window manager, against the controller stand-in and the FTP server.
set -euo pipefail
cd "$(dirname "$0")/.."
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v Xvfb >/dev/null || need+=(xvfb)
command -v matchbox-window-manager >/dev/null || need+=(matchbox-window-manager)
command -v xdotool >/dev/null || need+=(xdotool)
command -v gcc >/dev/null || need+=(gcc)
/usr/bin/python3 -c 'import pyftpdlib' 2>/dev/null || need+=(python3-pyftpdlib)
if [ ${#need[@]} -gt 0 ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
dotnet build tests/ClimaPDC.Tests.vbproj -nologo -v q
gcc -shared -fPIC -o stubs/serialshim/ptyshim.so stubs/serialshim/ptyshim.c -ldl

display=:$((RANDOM % 500 + 100))
Xvfb "$display" -screen 0 1280x1024x24 >/dev/null 2>&1 &
xvfb=$!
ftpdir=$(mktemp -d)
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -u guest_user -P FTP_PASSWORD_PLACEHOLDER -d "$ftpdir" -w >/dev/null 2>&1 &
ftp=$!
trap 'kill $ftp $xvfb 2>/dev/null || true' EXIT
sleep 1
DISPLAY=$display matchbox-window-manager >/dev/null 2>&1 &

out=tests/bin/Debug/net48
# The runner goes beside the tests, so that the program's files (ImpModBusMix.txt) are made there.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.* "$out/"
set +e
DISPLAY=$display LANG=it_IT.UTF-8 MONO_IOMAP=all FTPDIR=$ftpdir LD_PRELOAD=$PWD/stubs/serialshim/ptyshim.so \
    mono "$out/xunit.console.exe" "$out/ClimaPDC.Tests.dll" -parallel none -noshadow "$@" | tee "$out/risultato.txt"
status=${PIPESTATUS[0]}
set -e
# The runner's totals as one plain line.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out/risultato.txt" |
    tail -1 | while read -r total errors failed skipped; do
        echo "$((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
    done
exit "$status"
