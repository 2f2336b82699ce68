#!/usr/bin/env bash
# Installs what the machine lacks, builds every part and runs every test.
# Ends with the line "N passed, N failed"; exits non-zero on any failure.
set -uo pipefail
cd "$(dirname "$0")"

need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb xauth)
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null || exit 1
fi
command -v dotnet >/dev/null || { echo "the .NET SDK (dotnet) is required"; exit 1; }

export MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
projects=(tests/CSharpTests/CSharpTests.csproj tests/VBTests/VBTests.vbproj)
dotnet build EasyMASW.sln -nologo -v q -clp:ErrorsOnly || { echo "build failed"; echo "0 passed, 1 failed"; exit 1; }

runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
rm -rf test-results; mkdir -p test-results
dlls=()
for p in "${projects[@]}"; do
  name=$(basename "$p"); dlls+=("$(dirname "$p")/bin/Debug/net48/${name%.*}.dll")
done
status=0
xvfb-run -a mono "$runner" "${dlls[@]}" -noappdomain -parallel none -xml test-results/tests.xml || status=1
python3 - "$status" <<'PY'
import glob, sys, xml.etree.ElementTree as ET
p = f = 0
for x in glob.glob("test-results/*.xml"):
    for a in ET.parse(x).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0))
print(f"{p} passed, {f} failed")
sys.exit(1 if f or int(sys.argv[1]) or p == 0 else 0)
PY
