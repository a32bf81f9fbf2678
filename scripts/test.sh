#!/usr/bin/env bash
# Builds, starts its own database and servers on the test ports, runs the Visual Basic tests
# under Mono and prints "N passed, N failed"; exits non-zero when a test fails.
STATE="$PWD/.state-test" PG_PORT=${TEST_PG_PORT:-55433} FCGI_PORT=${TEST_FCGI_PORT:-9101} WEB_PORT=${TEST_WEB_PORT:-8081}
source "$(dirname "$0")/host.sh"
stop_all
rm -rf "$STATE"
install_packages
build
dotnet build tests/Tests.vbproj -c Release -nologo -v q
start_db
start_web
trap stop_all EXIT
runner=$(dotnet msbuild tests/Tests.vbproj -nologo -t:PrintRunnerPath | tr -d ' ')
export APP_URL="http://127.0.0.1:$WEB_PORT" APP_DB="Host=127.0.0.1;Port=$PG_PORT;Database=pharmacy;Username=pharmacy;Password=pharmacy"
rm -f "$STATE/results.xml"
set +e
mono "$runner" tests/bin/Release/Tests.dll -noshadow -xml "$STATE/results.xml" "$@"
code=$?
set -e
python3 - "$STATE/results.xml" <<'PY'
import re, sys
text = open(sys.argv[1], encoding='utf-8-sig').read()
m = re.search(r'<assembly\b[^>]*', text).group(0)
passed, failed = (int(re.search(r'\b%s="(\d+)"' % k, m).group(1)) for k in ('passed', 'failed'))
print('%d passed, %d failed' % (passed, failed))
PY
exit $code
