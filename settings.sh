# Settings of the local host: ports on 127.0.0.1 and the folder that holds the database, the web
# root and the logs. The test run overrides them (scripts/test.sh).
: "${STATE:=$PWD/.state}"
: "${PG_PORT:=55432}"
: "${FCGI_PORT:=9100}"
: "${WEB_PORT:=8080}"
