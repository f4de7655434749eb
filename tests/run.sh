#!/usr/bin/env bash
# Construit le programme, les stand-ins et les tests, puis lance les tests (xunit sous mono,
# dans xvfb-run quand il n'y a pas d'écran). Sort en erreur si un test échoue.
set -euo pipefail
cd "$(dirname "$0")/.."

dotnet build tests/Tests.vbproj -nologo -v q
dotnet build stubs/Serveurs/Serveurs.vbproj -nologo -v q

# Le lanceur xunit est copié à côté des tests : Application.StartupPath (config.xml) y pointe.
sortie=tests/bin/Debug/net48
paquets=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
cp "$paquets"/xunit.runner.console/2.9.3/tools/net48/* "$sortie"/

# Stand-ins des serveurs (PVGIS, recherche de lieu, licence), sur cette machine.
port=47181
mono stubs/Serveurs/bin/Debug/net48/Serveurs.exe $port &
serveurs=$!
maison=$(mktemp -d)
trap 'kill $serveurs; rm -rf "$maison"' EXIT
export URL_PVGIS=http://127.0.0.1:$port/api/v5_3/PVcalc
export URL_NOMINATIM=http://127.0.0.1:$port/search
export URL_SERVEUR_LICENCE=http://127.0.0.1:$port/quasavio/check_licence.php

# Un profil temporaire : aucun enregistrement.xml ni machine.id réel n'est touché.
lancer=(env HOME="$maison" XDG_CONFIG_HOME="$maison/.config" mono "$sortie"/xunit.console.exe "$sortie"/Tests.dll -noappdomain -parallel none -xml "$maison/resultats.xml" "$@")
if [ -z "${DISPLAY:-}" ]; then lancer=(xvfb-run -a -s "-screen 0 1600x1000x24" "${lancer[@]}"); fi
code=0
"${lancer[@]}" || code=$?
if [ -f "$maison/resultats.xml" ]; then
  sed -n 's/.*<assembly [^>]*passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p' "$maison/resultats.xml"
fi
exit $code
