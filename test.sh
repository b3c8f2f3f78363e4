#!/usr/bin/env bash
# Builds everything and runs all tests.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build TaxForms.slnx -c Release
dotnet test tests/Forms.Tests/Forms.Tests.csproj -c Release --no-build
runner="$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe)"
for t in LanraNix.Utilities.Tests LanraNix.TaxSoftware.Tests; do
  dll="tests/$t/bin/Release/net48/$t.dll"
  [ -f "$dll" ] || continue
  xvfb-run -a mono "$runner" "$dll"
done
