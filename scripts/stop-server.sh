#!/usr/bin/env bash
# Stops what scripts/start-server.sh started (same XIA_RUN), by the process ids it recorded.
ROOT=$(cd "$(dirname "$0")/.." && pwd)
RUN=${XIA_RUN:-$ROOT/run}
PIDS=
for p in nginx-master fastcgi exchange smtp; do
  if [ -f "$RUN/$p.pid" ]; then
    PIDS="$PIDS $(cat "$RUN/$p.pid")"
    kill "$(cat "$RUN/$p.pid")" 2>/dev/null
    rm -f "$RUN/$p.pid"
  fi
done
# a start that follows takes the same ports: wait until the processes are gone
for pid in $PIDS; do
  while kill -0 "$pid" 2>/dev/null; do sleep 0.1; done
done
exit 0
