#!/usr/bin/env bash
# Builds the whole solution and runs every test under Mono, in a virtual screen when there is no
# display. Extra arguments go to the xunit console runner (e.g. -class Tests.BuildTests).
set -e
cd "$(dirname "$0")/.."
dotnet build RenviRex.sln -nologo -v q -clp:ErrorsOnly
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/Tests.dll "$@"
fi
exec mono "$runner" tests/bin/Debug/net48/Tests.dll "$@"
