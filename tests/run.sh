#!/usr/bin/env bash
# README's test command: builds the library and the tests and runs the tests under Mono.
set -eu
cd "$(dirname "$0")/.."
dotnet test tests/SMSWebServicecomtelberenservices.Tests.vbproj
