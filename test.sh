#!/bin/sh
# Installs what is missing, builds the whole solution and runs every test under mono.
# Writes the totals to .ci/totals ("passed failed") and exits non-zero on any failure.
cd "$(dirname "$0")"
missing=""
for p in mono-complete xvfb xauth make gcc libssl-dev openssl; do dpkg -s $p >/dev/null 2>&1 || missing="$missing $p"; done
if [ -n "$missing" ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing || exit 1
fi
dotnet build eZImport.sln -c Debug -nologo -v q || { echo "0 1" > .ci/totals; exit 1; }
bash stubs/QboServer/make-cert.sh >/dev/null || { echo "0 1" > .ci/totals; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
passed=0; failed=0
for dll in */tests/*/bin/Debug/net48/*.Tests.dll; do
  out=$(cd "$(dirname "$dll")" && MONO_IOMAP=all timeout 1800 xvfb-run -a mono "$runner" "$(basename "$dll")" -noshadow 2>&1)
  echo "$out"
  line=$(echo "$out" | grep -E "Total: [0-9]+" | tail -1)
  if [ -z "$line" ]; then failed=$((failed + 1)); continue; fi
  total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  bad=$(($(echo "$line" | sed -E 's/.*Errors: ([0-9]+), Failed: ([0-9]+).*/\1 + \2/')))
  passed=$((passed + total - bad)); failed=$((failed + bad))
done
echo "$passed $failed" > .ci/totals
[ "$failed" -eq 0 ]
