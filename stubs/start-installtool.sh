#!/bin/sh
# Stand-in for a Windows machine with the CAD host: lays out in a work folder (default
# /tmp/installtool-work) the framework folder with the RegAsm stand-in, the installer with an
# add-on package beside it (install.ini, menu.ini, the CaldaTro add-on) and a host folder
# VISI2016R1 with Ger/ext3d.mnu, then starts the installer there under Mono.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
work=${1:-/tmp/installtool-work}
dotnet build "$root/all.sln" -v q -nologo > /dev/null
rm -rf "$work" && mkdir -p "$work/setup/CaldaTro" "$work/VISI2016R1/Ger"
cd "$work"
# Directory.Exists takes the framework path literally, FileVersionInfo with its slashes turned.
mkdir -p c:/Windows/Microsoft.NET/Framework64/v4.0.30319
ln -s c:/Windows/Microsoft.NET/Framework64 'c:\Windows\Microsoft.NET\Framework64\'
cp "$root"/stubs/RegAsm/bin/Debug/net48/RegAsm.exe c:/Windows/Microsoft.NET/Framework64/v4.0.30319/
cp -r "$root"/001_InstallTool/src/bin/Debug/net48/. setup/
cp -r "$root"/002_CaldaTro/src/bin/Debug/net48/. "$root"/stubs/Reg.bat setup/CaldaTro/
printf 'InstallPath="CaldaTro"\nInstallName="CaldaTro"\n' > setup/install.ini
printf 'CaldaTro, App.exe\n' > setup/menu.ini
printf '; ext3d menu\n' > VISI2016R1/Ger/ext3d.mnu
echo "Work folder: $work (install path to type: $(echo "$work" | tr / '\\')\\VISI2016R1\\CaldaTro)"
MONO_IOMAP=all MONO_REGISTRY_PATH="$root/stubs/registry" exec mono setup/InstallTool.exe
