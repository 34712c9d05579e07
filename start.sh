#!/bin/bash
# Starts Anti-Glare under Mono: builds what is missing, prepares the working folder, starts the
# vendor site stand-in and runs the program on $DISPLAY (or under xvfb-run where there is none).
# The registry lives under $HOME/.mono/registry; the working folder is $ANTIGLARE_DIR.
set -e
root="$(cd "$(dirname "$0")" && pwd)"
exe="$root/src/bin/Debug/net48/AntiGlare.exe"
webkit="$root/stubs/webkit/bin/Debug/net48"
site="$root/stubs/vendor-site/bin/Debug/net48/VendorSite.exe"
if [ ! -f "$exe" ] || [ ! -f "$webkit/mono-webkit.dll" ] || [ ! -f "$site" ]; then
    for project in src/AntiGlare.vbproj stubs/webkit/mono-webkit.vbproj stubs/vendor-site/VendorSite.vbproj; do
        dotnet build "$root/$project" -nologo -v q
    done
fi

# The code names C:\Program Files\Anti-Glare\Images\; here that whole string is one folder name.
ANTIGLARE_DIR="${ANTIGLARE_DIR:-$HOME/.local/share/Anti-Glare}"
mkdir -p "$ANTIGLARE_DIR/C:\\Program Files\\Anti-Glare\\Images\\"
cd "$ANTIGLARE_DIR"

port="${VENDOR_PORT:-8642}"
mono "$site" "$port" &
site_pid=$!
trap 'kill $site_pid 2>/dev/null' EXIT
sleep 1

export http_proxy="http://127.0.0.1:$port" MONO_BROWSER_ENGINE=webkit
export MONO_PATH="$webkit${MONO_PATH:+:$MONO_PATH}" PATH="$root/stubs/shutdown:$PATH"
if [ -n "$DISPLAY" ]; then
    mono "$exe" "$@"
else
    # A window manager carries out the overlay's maximize and minimize.
    xvfb-run -a -s "-screen 0 1280x800x24" bash -c 'openbox & sleep 1; exec mono "$0" "$@"' "$exe" "$@"
fi
