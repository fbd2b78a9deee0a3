#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Xvfb with a window manager, which
# maximises the main window as a desktop would.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/WindowsApplication1.Tests.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1920x1200x24" sh -c "openbox & sleep 1; mono '$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe' tests/bin/Debug/net48/WindowsApplication1.Tests.dll -noappdomain -parallel none"
