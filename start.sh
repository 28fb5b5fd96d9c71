#!/bin/bash
# Starts Xam2004 (Geography) under Mono, as NOTES.md of this machine describes.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src -nologo -v q >/dev/null
[ -f /etc/mono/registry/LocalMachine/software/lanrilor/xam2004/values.xml ] || bash stubs/install.sh
export LANG=ja_JP.UTF-8 MONO_IOMAP=all PATH="$PWD/stubs/bin:$PATH" FONTCONFIG_FILE="$PWD/stubs/fonts.conf"
if [ -z "${DISPLAY:-}" ]; then run=(xvfb-run -a); else run=(); fi
exec "${run[@]}" mono src/bin/Debug/net48/Xam04GS.exe "$@"
