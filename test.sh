#!/usr/bin/env bash
# Installs what is missing, builds and starts the page with the SQL Server stand-in (start.sh),
# runs the tests against the served page, then ends what start.sh started.
set -euo pipefail
cd "$(dirname "$0")"
trap 'bash start.sh stop' EXIT
bash start.sh
dotnet test tests/App.Tests --nologo
