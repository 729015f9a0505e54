#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, then runs the tests under Mono on a virtual
# display with a window manager (minimizing needs one), and with a home folder of their own for
# the settings and the registry.
set -e
cd "$(dirname "$0")/ezXtract.Tests"
dotnet build -nologo -v q
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
cd bin/Debug/net48
HOME=$(mktemp -d) MONO_IOMAP=all xvfb-run -a -s "-screen 0 1024x768x24" \
    sh -c 'openbox & sleep 1; mono "$0" ezXtract.Tests.dll -parallel none -noshadow' "$runner"
