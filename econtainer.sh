#!/usr/bin/env bash
# Builds Econtainer with its stand-ins and either runs the tests or starts the program here.
#   ./econtainer.sh test    build, then run the tests (under Xvfb when there is no display)
#   ./econtainer.sh start   build, start the stand-in central server and the program; closing the
#                           program (or Ctrl+C) stops the server too
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all

dotnet build -nologo -v q stubs/PrintTools/PrintTools.vbproj
dotnet build -nologo -v q stubs/Installer/Installer.vbproj
dotnet build -nologo -v q stubs/Server/Server.vbproj
dotnet build -nologo -v q src/Econtainer.vbproj
# The print tools live where the program names them: \Program Files\Power Tools\ on the handheld.
SUDO=""
[ "$(id -u)" = 0 ] || SUDO=sudo
$SUDO mkdir -p "/Program Files/Power Tools"
$SUDO cp stubs/PrintTools/bin/Debug/net48/PrintTool.exe "/Program Files/Power Tools/BTPrint.exe"
$SUDO cp stubs/PrintTools/bin/Debug/net48/PrintTool.exe "/Program Files/Power Tools/IrDAPrintCE.exe"

case "${1:-start}" in
    test)
        if [ -z "${DISPLAY:-}" ]; then
            xvfb-run -a -s "-screen 0 800x600x24 -noreset" dotnet test -nologo tests/Econtainer.Tests/Econtainer.Tests.vbproj
        else
            dotnet test -nologo tests/Econtainer.Tests/Econtainer.Tests.vbproj
        fi
        ;;
    start)
        pids=""
        trap 'kill $pids 2>/dev/null || true' EXIT
        if [ -z "${DISPLAY:-}" ]; then
            Xvfb :57 -screen 0 800x600x24 -noreset >/dev/null 2>&1 &
            pids="$!"
            export DISPLAY=:57
        fi
        mono stubs/Server/bin/Debug/net48/EcontainerServer.exe 8089 &
        pids="$pids $!"
        sleep 1
        cd src/bin/Debug/net48
        http_proxy=http://127.0.0.1:8089 mono Econtainer.exe
        ;;
esac
