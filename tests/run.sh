#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display. The runner
# is copied beside the tests and runs them in its own app domain, so that the program finds its
# folder (lang/, profiles/, settings.conf) as it does when started by itself.
set -e
cd "$(dirname "$0")"
dotnet build -nologo -v q "-clp:ErrorsOnly;NoSummary"
out=bin/Debug/net48
cp "$(dirname "$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net48*' | head -1)")"/* $out/
export MONO_IOMAP=all
run="mono $out/xunit.console.exe $out/Mp3FSM.Tests.dll -parallel none -appdomains denied $*"
if [ -n "${DISPLAY:-}" ]; then $run; else xvfb-run -a -s "-screen 0 1280x1024x24" $run; fi
