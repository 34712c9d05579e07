#!/bin/bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono on a virtual
# display: with an empty HOME (so an empty registry), the vendor site stand-in behind http_proxy
# and the shutdown stand-in first on PATH. The tests make their own working folders.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
dotnet build "$root/tests/AntiGlare.Tests.vbproj" -nologo -v q
out="$root/tests/bin/Debug/net48"
runner="$(dirname "$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -path '*net48/xunit.console.exe' | head -1)")"

work="$(mktemp -d)"
mkdir -p "$work/home"
port="$(python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')"
mono "$out/VendorSite.exe" "$port" > "$work/vendor-site.log" &
site_pid=$!
trap 'kill $site_pid 2>/dev/null; rm -rf "$work"' EXIT
sleep 1

export HOME="$work/home" http_proxy="http://127.0.0.1:$port" MONO_BROWSER_ENGINE=webkit
export PATH="$root/stubs/shutdown:$PATH"

status=0
xvfb-run -a -s "-screen 0 1280x800x24" bash -c "openbox & sleep 1; exec mono \"\$0\" \"\$@\"" "$runner/xunit.console.exe" "$out/AntiGlare.Tests.exe" \
    -noshadow -parallel none -xml "$work/results.xml" "$@" || status=$?
python3 - "$work/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find("assembly")
print(f"tests: {a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
PY
exit $status
