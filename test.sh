#!/bin/bash
# Builds and starts the site, runs the tests against it, then stops what it started.
cd "$(dirname "$0")"
./start.sh || exit 1
dotnet test tests/SyroRex.Tests; rc=$?
./start.sh stop
exit $rc
