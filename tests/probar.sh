#!/bin/sh
# The README's test command: installs Debian's Mono and Xvfb where they are missing, builds and runs the tests.
set -e
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth
fi
xvfb-run -a dotnet test tests/apActivador.Tests.vbproj
