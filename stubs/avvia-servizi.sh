#!/bin/bash
# Starts the stand-ins of the outside services in the background with mono and waits until they
# listen on 127.0.0.1:
#   ServizioAttivazioni (activation web service of the licence check)  port $PORTA_ATTIVAZIONI (8731)
#   ServizioVIES        (EU VAT number service, checkVat)              port $PORTA_VIES (8732)
# The ports are the defaults of the program's settings Intrastat2013/Servizi/ServizioAttivazioni
# and Intrastat2013/Servizi/ServizioVIES. A stand-in not built yet is built with dotnet first.
# Usage: stubs/avvia-servizi.sh        start both (their PIDs go to $PIDFILE)
#        stubs/avvia-servizi.sh stop   stop the two started before
set -e
STUBS="$(cd "$(dirname "$0")" && pwd)"
PORTA_ATTIVAZIONI="${PORTA_ATTIVAZIONI:-8731}"
PORTA_VIES="${PORTA_VIES:-8732}"
PIDFILE="${PIDFILE:-${TMPDIR:-/tmp}/intrastat2013-servizi.pid}"

if [ "$1" = "stop" ]; then
    [ -f "$PIDFILE" ] && kill $(cat "$PIDFILE") 2>/dev/null || true
    rm -f "$PIDFILE"
    exit 0
fi

avvia() { # nome porta
    local exe
    exe="$(ls "$STUBS/$1"/bin/*/net48/"$1".exe 2>/dev/null | head -n 1)"
    if [ -z "$exe" ]; then
        dotnet build "$STUBS/$1/$1.csproj" >/dev/null
        exe="$STUBS/$1/bin/Debug/net48/$1.exe"
    fi
    nohup mono "$exe" "$2" >"${TMPDIR:-/tmp}/intrastat2013-$1.log" 2>&1 &
    echo $! >>"$PIDFILE"
}

aspetta() { # porta
    for i in $(seq 1 100); do
        (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null && return 0
        sleep 0.1
    done
    echo "nessun servizio in ascolto su 127.0.0.1:$1" >&2
    return 1
}

rm -f "$PIDFILE"
avvia ServizioAttivazioni "$PORTA_ATTIVAZIONI"
avvia ServizioVIES "$PORTA_VIES"
aspetta "$PORTA_ATTIVAZIONI"
aspetta "$PORTA_VIES"
