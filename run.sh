#!/usr/bin/env bash
# Starts the program (optional argument: a file to open), with the CUPS-PDF printer queue and,
# where there is no display, under xvfb-run with the openbox window manager.
cd "$(dirname "$0")"
if command -v cupsd >/dev/null && ! lpstat -d 2>/dev/null | grep -q PDF; then
  (pgrep cupsd >/dev/null || cupsd) && sleep 1
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd && lpadmin -d PDF
fi
dotnet build src/App.vbproj -v q -nologo >/dev/null || exit 1
export MONO_IOMAP=all
ARG=()
[ -n "${1:-}" ] && ARG=("$(realpath "$1")")
if [ -n "${DISPLAY:-}" ]; then exec mono src/bin/Debug/net48/App.exe "${ARG[@]}"
else exec xvfb-run -a sh -c '(openbox >/dev/null 2>&1 &); sleep 1; exec mono src/bin/Debug/net48/App.exe "$@"' sh "${ARG[@]}"; fi
