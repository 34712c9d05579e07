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

# The tests start once openbox has taken the display (it runs the --startup command then), in the
# runner's own application domain (unloading one under Mono aborts the forms' thread, and the
# forms' finalizers then end the runner); a run that doesn't end within 20 minutes fails.
status=0
timeout -k 10 1200 xvfb-run -a -s "-screen 0 1280x800x24" bash -c 'openbox --startup "touch $0.wm" & for i in $(seq 100); do [ -e "$0.wm" ] && break; sleep 0.1; done; exec mono "$@"' \
    "$work/openbox" "$runner/xunit.console.exe" "$out/AntiGlare.Tests.exe" -noshadow -noappdomain -parallel none -xml "$work/results.xml" "$@" || status=$?
python3 - "$work/results.xml" <<'PY'
import os, sys, xml.etree.ElementTree as ET
if not os.path.exists(sys.argv[1]):
    sys.exit("tests: the run did not finish")
a = ET.parse(sys.argv[1]).getroot().find("assembly")
print(f"tests: {a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
PY
exit $status
