#!/usr/bin/env bash
# Starts SAnimal as it ran on the handheld: the program, its DLLs, config and database in
# run/SD-MMC card/S_Animal/ (with bk/ for logs and backups), run from run/, with the stand-ins of
# the central server (stubs/Servidor, on the port of the program's App.config) and of the updater
# (stubs/Actualizador, beside SAnimal.exe).
set -e
cd "$(dirname "$0")"
programa="run/SD-MMC card/S_Animal"
dotnet build -v q -nologo src/SAnimal.vbproj -o "$programa"
dotnet build -v q -nologo stubs/Actualizador/Actualizador.vbproj -o "$programa"
dotnet build -v q -nologo stubs/Servidor/Servidor.vbproj -o run/servidor
mkdir -p "$programa/bk"
puerto=$(grep -o '127.0.0.1:[0-9]*' src/App.config | cut -d: -f2)
mono run/servidor/Servidor.exe "$puerto" &
servidor=$!
trap 'kill $servidor' EXIT
cd run
LANG=C MONO_IOMAP=all mono "SD-MMC card/S_Animal/SAnimal.exe"
