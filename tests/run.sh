#!/usr/bin/env bash
# Builds everything and runs every test under Mono on a virtual X display, with a fresh home so the
# program's saved port settings start empty. Extra arguments go to the NUnit console runner.
set -e
cd "$(dirname "$0")/.."
dotnet build IXMETRA.slnx -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
home=$(mktemp -d)
trap 'rm -rf "$home"' EXIT
xvfb-run -a -s "-screen 0 1280x1024x24" \
    env HOME="$home" MONO_IOMAP=all MONO_HELP_VIEWER=true mono "$runner" tests/bin/Debug/net48/IXMETRA.Tests.dll --inprocess --workers=0 --noresult "$@"
