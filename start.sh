#!/usr/bin/env bash
# Starts the program: the local PostgreSQL and its databases (created if missing, data kept), then Main.exe.
set -euo pipefail
cd "$(dirname "$0")"
bash 002_Main/sql/setup.sh
dotnet build 002_Main/src/Main.vbproj -nologo -v q
dotnet build stubs/BioStar/BioStar.vbproj -nologo -v q
cd 002_Main/src/bin/Debug/net48
LANG=es_ES.UTF-8 MONO_IOMAP=all exec mono Main.exe
