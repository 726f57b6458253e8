#!/bin/bash
# Starts the site with start.sh, runs the tests against it, and stops what it started.
cd "$(dirname "$0")"
mkdir -p .run
./start.sh > .run/start.log 2>&1 & pid=$!
trap 'kill $pid; wait $pid' EXIT
until curl -s -o /dev/null http://127.0.0.1:8080/; do
  kill -0 $pid 2>/dev/null || { cat .run/start.log; exit 1; }
  sleep 1
done
dotnet test tests/POSBackOfficeSetting.Tests
