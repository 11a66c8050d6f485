#!/usr/bin/env bash
# Gets this machine ready to run the program: installs Mono, Xvfb and libgdiplus when missing,
# starts the SQL Server stand-in (PostgreSQL behind it) and builds the program.
set -e
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! ldconfig -p | grep -q libgdiplus; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb libgdiplus
fi
bash stubs/sqlserver/start.sh
dotnet build src/WindowsApplication1.vbproj -v q -nologo
