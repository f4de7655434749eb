#!/usr/bin/env bash
# Construit puis démarre le logiciel sous Mono, avec les stand-ins des serveurs extérieurs
# (PVGIS, recherche de lieu, licence) sur cette machine ; ils s'arrêtent avec le logiciel.
set -euo pipefail
cd "$(dirname "$0")"

dotnet build src/photovoltaiqueV2.vbproj -nologo -v q
dotnet build stubs/Serveurs/Serveurs.vbproj -nologo -v q

port=${PORT_SERVEURS:-47180}
mono stubs/Serveurs/bin/Debug/net48/Serveurs.exe "$port" &
serveurs=$!
trap 'kill $serveurs' EXIT
export URL_PVGIS=http://127.0.0.1:$port/api/v5_3/PVcalc
export URL_NOMINATIM=http://127.0.0.1:$port/search
export URL_SERVEUR_LICENCE=http://127.0.0.1:$port/quasavio/check_licence.php

mono src/bin/Debug/net48/photovoltaiqueV2.exe
