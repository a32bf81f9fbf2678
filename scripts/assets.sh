#!/usr/bin/env bash
# Places the browser libraries of package.json in the web root given, at the paths the page links:
# jQuery and jQuery UI (with its cupertino theme) under jqueryui/, Chosen under PharmacyStore/chosen/.
# Installs the packages first when node_modules lacks them or is older than the lock file.
set -euo pipefail
www="${1:?usage: scripts/assets.sh <web root>}"
cd "$(dirname "${BASH_SOURCE[0]}")/.."
if [ ! -f node_modules/.package-lock.json ] || [ package-lock.json -nt node_modules/.package-lock.json ]; then
    npm ci --no-audit --no-fund --loglevel=error
fi
ui=node_modules/jquery-ui/dist
mkdir -p "$www/jqueryui/js" "$www/jqueryui/css/cupertino" "$www/PharmacyStore/chosen"
cp node_modules/jquery/dist/jquery.min.js "$www/jqueryui/js/jquery.js"
cp "$ui/jquery-ui.min.js" "$www/jqueryui/js/jquery-ui.js"
cp "$ui/themes/cupertino/jquery-ui.min.css" "$www/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
cp -r "$ui/themes/cupertino/images" "$www/jqueryui/css/cupertino/"
cp node_modules/chosen-js/chosen.jquery.min.js "$www/PharmacyStore/chosen/chosen.jquery.js"
cp node_modules/chosen-js/chosen.min.css "$www/PharmacyStore/chosen/chosen.css"
cp node_modules/chosen-js/chosen-sprite.png node_modules/chosen-js/chosen-sprite@2x.png "$www/PharmacyStore/chosen/"
