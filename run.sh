#!/bin/bash
# Starts one program of the suite from its build output:
#   bash run.sh phonebook|calendar|selveno|csedit [file]|dpitest|apiserver [port]
# The programs start each other from their own folder, so their outputs are gathered in run/.
# The calendar and the phone book talk to the stand-in API server (stubs/ApiServer), started here
# when it isn't running. Without a display, prefix the command with `xvfb-run -a`.
cd "$(dirname "$0")"
export MONO_IOMAP=all MONO_WINFORMS_XIM_STYLE=disabled
port=${OA_API_PORT:-8765}
export OA_API_URL=${OA_API_URL:-http://127.0.0.1:$port/}
what=$1; shift
bash stubs/user32/build.sh > /dev/null || exit 1
export MONO_CONFIG="$PWD/stubs/user32/bin/mono.config"
dotnet build All.sln -nologo -v q > /tmp/suite-build.log 2>&1 || { grep -E " error " /tmp/suite-build.log | sort -u | head; exit 1; }
mkdir -p run/cs
for out in 002_dpitest/src 003_csedit/src 004_Selveno/src 007_QUAVABEX/src 008_QUAVABEX/src; do
  [ -d $out/bin/Debug/net48 ] && cp -ru $out/bin/Debug/net48/. run/
done
ln -sf Oadbook.exe run/oadbook.exe; ln -sf Selveno.exe run/selveno.exe   # names the code uses
# Under Mono every program's process is named mono-sgen; a copy of mono named after the program gives
# the process that program's name, which the programs look each other up by. The suite's launcher
# (clsShellExec3) starts a program under the copy named after it beside its own.
mkdir -p run/host
for exe in Oadbook.exe oacal.exe Selveno.exe csedit.exe dpitest.exe; do
  [ -x run/host/$exe ] || cp "$(readlink -f "$(which mono)")" run/host/$exe
done
ln -sf Oadbook.exe run/host/oadbook.exe; ln -sf Selveno.exe run/host/selveno.exe
named() { exec host/$1 "$@"; }
api=stubs/ApiServer/bin/Debug/net48/ApiServer.exe
api_up() { (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; }
start_api() {
  api_up && return
  mono $api $port > /tmp/apiserver.log 2>&1 &
  for i in $(seq 40); do api_up && return; sleep 0.25; done
}
# Prints go to CUPS' PDF printer (apt-get install cups printer-driver-cups-pdf); files land in ~/PDF.
printer() {
  command -v cupsd > /dev/null || return 0
  pgrep -x cupsd > /dev/null || cupsd
  for i in $(seq 50); do lpstat -r > /dev/null 2>&1 && break; sleep 0.1; done
  lpstat -p PDF > /dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
  lpadmin -d PDF
}
case "$what" in
  apiserver) exec mono $api ${1:-$port} ;;
  calendar)  start_api; printer; cd run && named oacal.exe "$@" ;;
  phonebook) start_api; printer; cd run && named Oadbook.exe "$@" ;;
  selveno)   start_api; cd run && named Selveno.exe "$@" ;;
  csedit)    args=(); for a in "$@"; do [ -e "$a" ] && a=$(realpath "$a"); args+=("$a"); done
             cd run && named csedit.exe "${args[@]}" ;;
  dpitest)   cd run && named dpitest.exe "$@" ;;
  *) echo "usage: bash run.sh phonebook|calendar|selveno|csedit [file]|dpitest|apiserver [port]"; exit 2 ;;
esac
