#!/usr/bin/env bash
# Builds and starts everything (start.sh), then runs the tests against the running page.
set -euo pipefail
cd "$(dirname "$0")"
./start.sh
dotnet test tests/StoreIssue.Tests
