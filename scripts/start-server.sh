#!/usr/bin/env bash
# Lays out the XIA Server site (005) and serves it on http://127.0.0.1:$XIA_PORT/ with nginx +
# fastcgi-mono-server4, beside the local stand-ins its settings name (SMTP server, Exchange
# management service). Stop it with scripts/stop-server.sh (same XIA_RUN).
#   XIA_RUN  run folder (default <repo>/run, ignored by git): site/ is the site, the rest is the servers'
#   XIA_PORT web port (default 8080); fastcgi listens on XIA_PORT+1000
# The site keeps its web.config (the server configuration writes it) and app_data/ between starts;
# bin/ and the .asmx files are laid anew from the build each start.
set -eu
ROOT=$(cd "$(dirname "$0")/.." && pwd)
RUN=${XIA_RUN:-$ROOT/run}
PORT=${XIA_PORT:-8080}
FCGI_PORT=$((PORT + 1000))
SITE=$RUN/site
SRC=$ROOT/005_CALSANEXXIAAutomationPlugIn/src
BIN=$SRC/bin/Debug/net48
SIGNIN=$ROOT/stubs/SignIn/bin/Debug/net48/XIASignIn.dll
EXCHANGE=$ROOT/stubs/Exchange/bin/Debug/net48/ExchangeStandIn.exe
export MONO_IOMAP=all

[ -f "$BIN/XIAServer.dll" ] || dotnet build "$SRC/CALSANEXXIAAutomationPlugIn.vbproj"
[ -f "$SIGNIN" ] || dotnet build "$ROOT/stubs/SignIn/SignIn.vbproj"
[ -f "$EXCHANGE" ] || dotnet build "$ROOT/stubs/Exchange/ExchangeStandIn.vbproj"

# The site: bin/, web.config, webservice/*.asmx, app_data/
mkdir -p "$SITE/bin" "$SITE/webservice" "$SITE/app_data/audit"
cp "$BIN"/*.dll "$SIGNIN" "$SITE/bin/"
[ -f "$SITE/web.config" ] || cp "$SRC/web.config" "$SITE/web.config"
cp "$SRC"/webservice/*.asmx "$SITE/webservice/"
cp -r "$SRC/css" "$SRC/images" "$SITE/"
# the menu links webservice/XIAAutomation.asmx, the client webservice/xiaautomation.asmx
cp "$SRC/webservice/xiaautomation.asmx" "$SITE/webservice/XIAAutomation.asmx"

setting() { sed -n "s/.*key=\"$1\" value=\"\([^\"]*\)\".*/\1/p" "$SITE/web.config"; }

# SMTP server for the email agent, where the settings name this machine
if [ "$(setting MailServer)" = "127.0.0.1" ]; then
  /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$(setting MailServerPort)" -c aiosmtpd.handlers.Mailbox "$RUN/maildir" \
    >"$RUN/smtp.log" 2>&1 & echo $! >"$RUN/smtp.pid"
fi
# Exchange management service stand-in, where the settings name this machine
EXCHANGE_URL=$(setting ExchangeManagementService)
case "$EXCHANGE_URL" in http://127.0.0.1:*)
  mono "$EXCHANGE" "$EXCHANGE_URL" "$RUN/exchange-mailboxes.txt" >"$RUN/exchange.log" 2>&1 & echo $! >"$RUN/exchange.pid" ;;
esac

mkdir -p "$RUN/nginx"
cat >"$RUN/nginx.conf" <<EOF
daemon off; pid $RUN/nginx.pid; error_log $RUN/nginx-error.log;
events {}
http {
  access_log off; client_body_temp_path $RUN/nginx/body; fastcgi_temp_path $RUN/nginx/fcgi;
  proxy_temp_path $RUN/nginx/proxy; uwsgi_temp_path $RUN/nginx/uwsgi; scgi_temp_path $RUN/nginx/scgi;
  server {
    listen 127.0.0.1:$PORT; root $SITE;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$FCGI_PORT;
    }
  }
}
EOF
fastcgi-mono-server4 /applications=/:"$SITE/" /socket=tcp:127.0.0.1:$FCGI_PORT >"$RUN/fastcgi.log" 2>&1 &
echo $! >"$RUN/fastcgi.pid"
nginx -c "$RUN/nginx.conf" >"$RUN/nginx.log" 2>&1 &
echo $! >"$RUN/nginx-master.pid"

# Ready when the core service answers
for i in $(seq 1 120); do
  if (exec 3<>/dev/tcp/127.0.0.1/$PORT && printf 'GET /webservice/xiacore.asmx?wsdl HTTP/1.0\r\nHost: 127.0.0.1\r\n\r\n' >&3 && head -1 <&3 | grep -q " 200 ") 2>/dev/null; then
    echo "XIA Server: http://127.0.0.1:$PORT/ (site $SITE)"; exit 0
  fi
  sleep 0.5
done
echo "XIA Server did not answer on http://127.0.0.1:$PORT/ (see $RUN/*.log)" >&2
exit 1
