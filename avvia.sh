#!/bin/bash
# Avvia Intrastat 2023 sotto Mono: crea il database e i modelli dove frmStart li cerca,
# avvia il server di licenza sostitutivo, esegue il programma e alla fine ferma il server.
set -e
cd "$(dirname "$0")"
[ -f 003_Intrastat2023/src/bin/Debug/net48/Intrastat2023.exe ] || dotnet build Intrastat2023.sln
# CommonApplicationData di Mono è /usr/share: frmStart cerca lì ZallaFen\Intrastat2023\DatiIntrastat2023.mdb
DATI=/usr/share/ZallaFen/Intrastat2023
mkdir -p "$DATI/Modelli"
[ -f "$DATI/DatiIntrastat2023.mdb" ] || sqlite3 "$DATI/DatiIntrastat2023.mdb" < 003_Intrastat2023/src/Database/DatiIntrastat2023.sql
cp -n 003_Intrastat2023/src/Modelli/*.pdf "$DATI/Modelli/"
mono stubs/LicenzaServer/bin/Debug/net48/LicenzaServer.exe &
SERVER=$!
trap 'kill $SERVER 2>/dev/null' EXIT
sleep 1
MONO_IOMAP=all mono 003_Intrastat2023/src/bin/Debug/net48/Intrastat2023.exe
