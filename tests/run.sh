#!/usr/bin/env bash
# Builds and runs every test project under tests/ with xunit's console runner under Mono and Xvfb.
# Ends with the line "N passed, N failed"; exits non-zero when a test fails or nothing ran.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all LANG=en_GB.UTF-8 LC_ALL=en_GB.UTF-8
out=build/test-results; rm -rf "$out"; mkdir -p "$out"
dlls=()
for proj in tests/*/*.vbproj tests/*/*.csproj; do
  [ -f "$proj" ] || continue
  name=$(basename "$proj" | sed 's/\.[a-z]*proj$//')
  dotnet build "$proj" -nologo -v q -clp:ErrorsOnly || { echo "build of $proj failed"; echo "0 passed, 1 failed"; exit 1; }
  dlls+=("build/bin/$name/Debug/$name.dll")
done
{ bash run.sh --services-only || { echo "services did not start"; echo "0 passed, 1 failed"; exit 1; }; }
# the programs look for files beside their start-up path (Confirm\*.gif): run the runner from a folder that has them
runner=build/test-runner/xunit.console.exe
rm -rf build/test-runner; cp -r ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472 build/test-runner
for d in build/bin/*/Debug/Confirm; do [ -d "$d" ] && cp -r "$d" build/test-runner/; done
# one process a test project, without an app domain of its own (Mono can hang unloading one), its .config as the
# runner's; all of them on one X server, which is not reset between them (a new client could not connect during a reset)
timeout 3000 xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" bash -c '
  runner=$1 out=$2; shift 2
  for dll in "$@"; do
    cp "$dll.config" "$runner.config" 2>/dev/null || printf "<?xml version=\"1.0\"?>\n<configuration />\n" >"$runner.config"
    timeout 1200 mono "$runner" "$dll" -xml "$out/$(basename "$dll" .dll).xml" -noshadow -noappdomain -parallel none
  done' run-tests "$runner" "$out" "${dlls[@]}"
python3 - "$out" "${#dlls[@]}" <<'PY'
import sys, glob, xml.etree.ElementTree as ET
p = f = 0
files = glob.glob(sys.argv[1] + "/*.xml")
for x in files:
    try:
        for a in ET.parse(x).getroot().iter("assembly"):
            p += int(a.get("passed", 0))
            f += int(a.get("failed", 0)) + int(a.get("errors", 0) or 0)
    except Exception:
        f += 1
f += int(sys.argv[2]) - len(files)  # a project whose run ended without results
print(f"{p} passed, {f} failed")
sys.exit(1 if f or not p else 0)
PY
