#!/usr/bin/env bash
# ./site.sh start | stop | test
#   start: builds App.dll, lays out the site folder ($SITE, default ./site) and serves it on
#          127.0.0.1:$PORT (default 8080) through fastcgi-mono-server4 behind nginx.
#   stop:  stops both.
#   test:  starts a second site in ./test-site on port 8091, runs the tests against it, stops it.
set -eu
cd "$(dirname "$0")"
SITE=${SITE:-$PWD/site}
PORT=${PORT:-8080}

stop() {
    for pid in "$SITE/nginx.pid" "$SITE/mono.pid"; do
        [ -f "$pid" ] && kill "$(cat "$pid")" 2>/dev/null || true
        rm -f "$pid"
    done
}

start() {
    stop
    local fcgi=$((PORT + 1000))
    [ -d node_modules ] || npm install --no-audit --no-fund
    dotnet build -c Release -v q -nologo src/App.vbproj
    local js=$SITE/jqueryui/js css=$SITE/jqueryui/css/cupertino ui=node_modules/jquery-ui
    mkdir -p "$SITE/bin" "$SITE/Radiology" "$SITE/App_Data" "$SITE/img" "$SITE/tmp" "$js" "$css"
    cp src/bin/Release/net48/App.dll "$SITE/bin/"
    cp src/web.config "$SITE/"
    cp src/RadiologyAppointmentList.aspx src/RadiologyAppointmentList.js "$SITE/Radiology/"
    cp src/img/*.png "$SITE/img/"
    echo '<precompiledApp version="2" updatable="false"/>' > "$SITE/PrecompiledApp.config"
    echo '<preserve resultType="3" virtualPath="/Radiology/RadiologyAppointmentList.aspx" hash="0" filehash="0" flags="110000" assembly="App" type="ASP.radiology_radiologyappointmentlist_aspx"></preserve>' \
        > "$SITE/bin/radiologyappointmentlist.aspx.compiled"
    cp node_modules/jquery/jquery.js "$js/jquery-1.9.0.js"
    # the npm bundle's first line requires jquery as a module; in the browser jQuery is global
    tail -n +2 $ui/jquery-ui.js > "$js/jquery-ui-1.10.0.custom.js"
    cp $ui/themes/cupertino/jquery-ui.css "$css/jquery-ui-1.10.0.custom.css"
    cp -r $ui/themes/cupertino/images "$css/"
    cp node_modules/datatables/media/js/jquery.dataTables.js node_modules/datejs/lib/date.js "$js/"
    [ -f "$SITE/App_Data/radiology.db" ] || sqlite3 "$SITE/App_Data/radiology.db" < src/schema.sql
    sed "s#SITE#$SITE#g; s#PORT#$PORT#g; s#FCGI#$fcgi#g" host/nginx.conf > "$SITE/nginx.conf"
    (cd "$SITE" && exec fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$fcgi > "$SITE/mono.log" 2>&1) &
    echo $! > "$SITE/mono.pid"
    nginx -c "$SITE/nginx.conf" -p "$SITE" > /dev/null 2>&1 &
    for _ in $(seq 60); do
        curl -sf -o /dev/null "http://127.0.0.1:$PORT/Radiology/RadiologyAppointmentList.aspx" && { echo "serving http://127.0.0.1:$PORT/"; return 0; }
        sleep 1
    done
    echo "the site did not start; see $SITE/mono.log" >&2
    return 1
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        SITE=$PWD/test-site PORT=8091
        rm -rf "$SITE"
        trap stop EXIT
        start
        SITE_URL=http://127.0.0.1:$PORT/ SITE_DB=$SITE/App_Data/radiology.db dotnet test tests/AppTests.vbproj ;;
    *) echo "usage: $0 start|stop|test" >&2; exit 2 ;;
esac
