#!/usr/bin/env bash
# Builds every project of the solution (restoring the NuGet packages it needs).
set -e
cd "$(dirname "$0")/.."
dotnet build torravan.sln -nologo -v q -clp:ErrorsOnly
