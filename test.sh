#!/usr/bin/env bash
# Builds everything and runs every test under Mono and a virtual display; ends with 'N passed, N failed'.
set -u
cd "$(dirname "$0")"
dotnet build LanraNix.slnx -c Debug -nologo -v q || exit 1
. ./stubs/env.sh
results="$(mktemp -d)/results.xml"
mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
  tests/LanraNixTaxSoftwareView.Tests/bin/Debug/net48/LanraNixTaxSoftwareView.Tests.dll -noshadow -xml "$results" "$@"
status=$?
if [ -f "$results" ]; then
  passed=$(grep -o 'result="Pass"' "$results" | wc -l)
  failed=$(grep -o 'result="Fail"' "$results" | wc -l)
  echo "$passed passed, $failed failed"
  [ "$failed" -eq 0 ] && [ "$passed" -gt 0 ] && exit 0
fi
exit 1
