#!/bin/bash
# Builds the word and picture trainer and starts it under Mono with its data and stand-ins.
# "./start.sh test" builds it and runs the tests in the same environment instead.
# It writes /VTTN (a link to this repository's VTTN) and /LANLEREX/Org, the data drive's
# folders, and starts the printer stand-in (CUPS with the cups-pdf queue): run it as root.
set -e
here=$(cd "$(dirname "$0")" && pwd)

need=""
for p in mono-runtime libmono-system-windows-forms4.0-cil mono-devel xvfb gcc \
         cups printer-driver-cups-pdf poppler-utils; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi

# The printer stand-in: cups-pdf as the default printer writes each print as a PDF into $HOME/PDF.
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF

gcc -shared -fPIC -o "$here/stubs/libwinmm.so" "$here/stubs/winmm.c"
gcc -shared -fPIC -o "$here/stubs/fopen_backslash.so" "$here/stubs/fopen_backslash.c" -ldl
ln -sfn "$here/VTTN" /VTTN
mkdir -p /LANLEREX/Org

dotnet build "$here/src" -nologo -v q

export MONO_IOMAP=all
export LD_LIBRARY_PATH="$here/stubs${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export LD_PRELOAD="$here/stubs/fopen_backslash.so"
display=""
[ -n "$DISPLAY" ] || display="xvfb-run -a"

cd /
if [ "$1" = test ]; then
    exec $display dotnet test "$here/tests" -nologo
fi
exec $display mono "$here/src/bin/Debug/net48/WordPictureTrainer.exe"
