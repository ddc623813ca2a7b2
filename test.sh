#!/usr/bin/env bash
# Builds all thirteen parts and runs every test. Forms need an X display in DISPLAY (Xvfb);
# stubs/start.sh starts the stand-ins that the database and web tests use.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build all.slnx
bash stubs/start.sh
export KRB5_CONFIG="$PWD/stubs/run/krb5.conf" KRB5CCNAME="FILE:$PWD/stubs/run/krb5cc"
mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/VbTests/bin/Debug/VbTests.dll tests/CsTests/bin/Debug/CsTests.dll -parallel none
