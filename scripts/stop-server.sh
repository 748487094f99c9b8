#!/usr/bin/env bash
# Stops what scripts/start-server.sh started (same XIA_RUN), by the process ids it recorded.
ROOT=$(cd "$(dirname "$0")/.." && pwd)
RUN=${XIA_RUN:-$ROOT/run}
for p in nginx-master fastcgi exchange smtp; do
  if [ -f "$RUN/$p.pid" ]; then
    kill "$(cat "$RUN/$p.pid")" 2>/dev/null
    rm -f "$RUN/$p.pid"
  fi
done
exit 0
