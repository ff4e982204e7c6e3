#!/usr/bin/env bash
# Starts the program with the stand-ins (see README.md): the store named by OUTLOOK_STORE (a copy
# of the sample when there is none yet), the stand-in browser first on PATH and as the help
# viewer, and Xvfb where there is no X display. Build first with: dotnet build src
set -eu
cd "$(dirname "$0")"
export OUTLOOK_STORE="${OUTLOOK_STORE:-$HOME/outlook-store.xml}"
[ -f "$OUTLOOK_STORE" ] || cp stubs/Outlook/sample-store.xml "$OUTLOOK_STORE"
export MONO_IOMAP=all PATH="$PWD/stubs/browser:$PATH" MONO_HELP_VIEWER="$PWD/stubs/browser/browser"
program=src/bin/Debug/net48/DataFieldsManagerForOutlook.exe
if [ -n "${DISPLAY:-}" ]; then exec mono "$program"; else exec xvfb-run -a mono "$program"; fi
