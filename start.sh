#!/bin/bash
# Starts the program here, with stand-ins for what it calls outside (stubs/env.sh; stubs/server/StubServer.vb): the
# stub server on loopback serves the bank list, the missing-bank reports and the OFX bank (http_proxy points at it),
# and BROWSER names the stand-in browser. Sets MONO_IOMAP=all and LANG=en_US.UTF-8, runs "mono TelleVia.exe" with
# this script's arguments in the program's output folder, TELLEVIA_BIN (default src/bin/Release/net48), under
# xvfb-run -a when DISPLAY is not set, and stops the stub server when the program exits. Builds nothing: build
# src/ and stubs/server/StubServer.vbproj with dotnet build -c Release first. Settings: see stubs/env.sh.
set -e
. "$(dirname "${BASH_SOURCE[0]}")/stubs/env.sh"
trap stub_stop EXIT
export MONO_IOMAP=all LANG=en_US.UTF-8
cd "${TELLEVIA_BIN:-$stub_root/src/bin/Release/net48}"
if [ -z "$DISPLAY" ]; then xvfb-run -a mono TelleVia.exe "$@"; else mono TelleVia.exe "$@"; fi
