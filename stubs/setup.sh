#!/bin/sh
# Stand-in for the setup: builds the custom actions and the host stand-in, lays the install
# folder down with the library in it, and runs the host on the library. Usage: setup.sh <folder>
set -e
[ $# -eq 1 ] || { echo "usage: $0 <install folder>" >&2; exit 2; }
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build -nologo -v q "$root/src"
dotnet build -nologo -v q "$root/stubs/InstallUtil"
mkdir -p "$1"
cp -R "$root/stubs/InstallFolder/." "$1"
cp "$root/src/bin/Debug/net48/HelpDeskCustomInstallerActions.dll" "$1"
MONO_IOMAP=all exec mono "$root/stubs/InstallUtil/bin/Debug/net48/InstallUtil.exe" "$1/HelpDeskCustomInstallerActions.dll"
