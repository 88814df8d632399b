#!/bin/bash
# Starts ClimaPDC on the user's display against its stand-ins: the controller on /dev/ttyUSB0
# (stubs/Controller with stubs/Controller/registri.txt, slave address 5), the serial shim
# preloaded, and an FTP server on 127.0.0.1:2121 serving a folder of this run. The stand-ins
# stop when the program ends. Installs nothing: it says what is missing.
set -e
cd "$(dirname "$0")"
here=$PWD

missing=
for tool in dotnet mono gcc; do command -v $tool >/dev/null || missing="$missing $tool"; done
/usr/bin/python3 -c 'import pyftpdlib' 2>/dev/null || missing="$missing python3-pyftpdlib"
if [ -n "$missing" ]; then echo "Missing:$missing" >&2; exit 1; fi
if [ -z "$DISPLAY" ]; then echo "DISPLAY is not set" >&2; exit 1; fi

dotnet build src/ClimaPDC.vbproj -nologo -v q
dotnet build stubs/Controller/Controller.vbproj -nologo -v q
shim=$here/stubs/serialshim/ptyshim.so
[ "$shim" -nt stubs/serialshim/ptyshim.c ] || gcc -shared -fPIC -o "$shim" stubs/serialshim/ptyshim.c -ldl

# The FTP address is a setting in the built config: point it at the stand-in, never elsewhere.
config=src/bin/Debug/net48/ClimaPDC.exe.config
sed -i '/<setting name="serverftp"/,/<\/setting>/ s#<value>[^<]*</value>#<value>ftp://127.0.0.1:2121/</value>#' "$config"
if grep -q '203\.0\.113\.10' "$config" || ! grep -q 'ftp://127.0.0.1:2121/' "$config"; then
    echo "$config has no serverftp setting pointing at 127.0.0.1:2121" >&2; exit 1
fi

run=$(mktemp -d)
mkdir "$run/ftp"
stop() {
    kill $controller $ftp 2>/dev/null || true
    wait 2>/dev/null || true
    [ -L /dev/ttyUSB0 ] && rm -f /dev/ttyUSB0
    echo "Logs kept in $run"
}
trap stop EXIT

[ -L /dev/ttyUSB0 ] && rm -f /dev/ttyUSB0
mono stubs/Controller/bin/Debug/net48/Controller.exe /dev/ttyUSB0 stubs/Controller/registri.txt >"$run/controller.log" 2>&1 &
controller=$!
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -u guest_user -P FTP_PASSWORD_PLACEHOLDER -d "$run/ftp" -w >"$run/ftp.log" 2>&1 &
ftp=$!
for i in $(seq 50); do [ -L /dev/ttyUSB0 ] && break; sleep 0.2; done
[ -L /dev/ttyUSB0 ] || { cat "$run/controller.log" >&2; exit 1; }
echo "Controller on /dev/ttyUSB0 (log: $run/controller.log), FTP on 127.0.0.1:2121 serving $run/ftp"

LANG=it_IT.UTF-8 MONO_IOMAP=all LD_PRELOAD=$shim mono src/bin/Debug/net48/ClimaPDC.exe
