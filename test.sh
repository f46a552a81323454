#!/usr/bin/env bash
# Starts the site with start.sh, loads the tests' own rows, runs the tests and stops the site.
set -euo pipefail
cd "$(dirname "$0")"
TEST_PACKAGES="chromium chromium-driver" ./start.sh
trap './start.sh stop' EXIT
PGPASSWORD=theatre psql -q -h localhost -U theatre -d theatre -f tests/data.sql
dotnet test tests/Tests.vbproj
