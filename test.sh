#!/usr/bin/env bash
# Builds everything and runs every test; the tests keep their settings in a temporary HOME.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build GPSTracker.sln
export NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}" HOME="$(mktemp -d)"
export MONO_IOMAP=all
dotnet test GPSTracker.sln --no-build
