#!/usr/bin/env bash
# Starts the site on 127.0.0.1:$PORT (default 8080): builds it, creates its SQLite database from
# schema.sql when missing, then runs the mail stand-in (aiosmtpd), fastcgi-mono-server4 and nginx.
# SITE names another copy of the built site to serve; RUN_DIR holds logs, mail and nginx's files.
# Ctrl-C or a TERM signal stops all of them.
set -e
ROOT=$(cd "$(dirname "$0")" && pwd)
PORT=${PORT:-8080}
RUN=${RUN_DIR:-$ROOT/run}
if [ -z "$SITE" ]; then dotnet build "$ROOT/src" -nologo -v q; SITE=$ROOT/src; fi
SMTP_PORT=$(sed -n 's/.*<network host="127.0.0.1" port="\([0-9]*\)".*/\1/p' "$SITE/Web.config")
mkdir -p "$RUN/tmp" "$SITE/App_Data" "$SITE/UsersStyles"
[ -f "$SITE/App_Data/naija.db" ] || sqlite3 "$SITE/App_Data/naija.db" < "$ROOT/schema.sql"
cat > "$RUN/nginx.conf" <<CONF
daemon off;
pid $RUN/nginx.pid;
error_log $RUN/nginx.log;
events {}
http {
  access_log off;
  client_max_body_size 20m;
  client_body_temp_path $RUN/tmp;
  fastcgi_temp_path $RUN/tmp;
  server {
    listen 127.0.0.1:$PORT;
    root $SITE;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$((PORT + 1));
    }
  }
}
CONF
trap 'kill $(jobs -p) 2>/dev/null' EXIT
trap 'exit 0' INT TERM
/usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$SMTP_PORT" > "$RUN/mail.log" 2>&1 &
fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$((PORT + 1)) > "$RUN/mono.log" 2>&1 &
nginx -c "$RUN/nginx.conf" -p "$RUN" &
echo "Site running at http://127.0.0.1:$PORT/StyleDetails.aspx (Ctrl-C stops it)"
wait
