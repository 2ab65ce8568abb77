#!/usr/bin/env bash
# Builds the page, starts it on its database (scripts/start.sh), runs the tests in tests/ and stops the web server.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/start.sh
trap 'bash scripts/stop.sh' EXIT
dotnet test tests/PageTests.vbproj -nologo
