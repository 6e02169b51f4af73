#!/bin/sh
# Starts the program: builds it if needed, installs the shipped configuration where
# Configuration.ProductConfig reads it (Mono's common application data folder), and runs it
# under Mono (under xvfb-run when there is no display).
cd "$(dirname "$0")"
exe=003_eZImport/src/eZImport/bin/Debug/net48/eZImport.exe
[ -f "$exe" ] || dotnet build eZImport.sln -nologo -v q || exit 1
data=/usr/share   # Environment.SpecialFolder.CommonApplicationData under Mono on Linux
mkdir -p "$data/Selbemex Systems Inc/eZ Import" "$data/Zachary Systems Inc"
cp 003_eZImport/config/eZImportConfig.xml "$data/Selbemex Systems Inc/eZ Import/eZImportConfig.xml"
cp 003_eZImport/config/PartnerConfig.xml "$data/Zachary Systems Inc/PartnerConfig.xml"
if [ -n "$DISPLAY" ]; then run=""; else run="xvfb-run -a"; fi
MONO_IOMAP=all exec $run mono "$exe" "$@"
