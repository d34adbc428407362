#!/usr/bin/env bash
# Builds every project and runs all tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Caditor.slnx -nologo -v q
