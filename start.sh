#!/usr/bin/env bash
# Starts a program of this repository under Mono (under Xvfb when no display is set):
#   bash start.sh explorer   the configuration explorer (001)
#   bash start.sh example    the control library's example (002)
cd "$(dirname "$0")" || exit 1
export MONO_IOMAP=all
run=""
[ -z "${DISPLAY:-}" ] && run="xvfb-run -a"
case "${1:-explorer}" in
    explorer)
        dotnet build -nologo -v q 001_ConfigurationExplorer/src/ConfigurationExplorer.vbproj || exit 1
        exec $run mono 001_ConfigurationExplorer/src/bin/Debug/net48/ConfigurationExplorer.exe ;;
    example)
        dotnet build -nologo -v q 002_TelerikWinControlsRadControlSpy/example/RadControlSpyExample.csproj || exit 1
        exec $run mono 002_TelerikWinControlsRadControlSpy/example/bin/Debug/net48/RadControlSpyExample.exe ;;
    *) echo "usage: bash start.sh explorer|example"; exit 2 ;;
esac
