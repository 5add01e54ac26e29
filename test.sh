#!/bin/bash
# Builds both parts (library, example, program, stand-ins) and runs every test; the
# Windows Forms tests run under xvfb-run.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=en_GB.UTF-8
dotnet build 001_MailBee/example/Example.csproj
dotnet build 001_MailBee/MailBeeTests/MailBeeTests.csproj
dotnet build 002_QuavaRel/QuavaRelTests/QuavaRelTests.vbproj
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
mono "$runner" 001_MailBee/MailBeeTests/bin/Debug/net48/MailBeeTests.dll
cd 002_QuavaRel/QuavaRelTests/bin/Debug
xvfb-run -a mono xunit.console.exe QuavaRelTests.dll -noappdomain
