#!/bin/sh
# Stand-in for the add-on's Reg.bat (a Windows batch file): registers App.exe with the Regasm.exe
# that the installer copied beside it. The installer's "> install.log" arrives as arguments.
cd "$(dirname "$0")" || exit 1
mono Regasm.exe App.exe /codebase > install.log 2>&1
