#!/usr/bin/env bash
# README's test command: builds the library, the stand-in service, the example and the tests,
# starts the stand-in service on localhost:8080, runs the tests against it and stops it again.
set -eu
cd "$(dirname "$0")/.."
dotnet build stubs/smsWebServiceStub.vbproj
dotnet build examples/smsWebServiceExample.vbproj
mono stubs/bin/Debug/net48/smsWebServiceStub.exe &
stub=$!
trap 'kill $stub' EXIT
for attempt in $(seq 50); do
    kill -0 $stub
    curl -s -o /dev/null http://localhost:8080/ && break
    sleep 0.2
done
dotnet test tests/SMSWebServicecomtelberenservices.Tests.vbproj
