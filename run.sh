#!/usr/bin/env bash
# bash run.sh test  : installs what is missing, builds, starts the host, runs all tests, stops the host.
# bash run.sh start : installs what is missing, builds, serves on http://localhost/ until stopped.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
RUN="$PWD/host/run"

instalar() {
    local faltan=()
    for p in mono-complete mono-fastcgi-server4 nginx curl; do
        dpkg -s "$p" >/dev/null 2>&1 || faltan+=("$p")
    done
    if [ ${#faltan[@]} -gt 0 ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${faltan[@]}" >/dev/null
    fi
}

construir() {
    dotnet build 001_FuncionesGenerales/tests
    dotnet build 001_FuncionesGenerales/ejemplo
    dotnet build 002_PruebaCrystalWeb/src
    dotnet build 002_PruebaCrystalWeb/tests
}

# fastcgi-mono-server4 on 127.0.0.1:9000 serving /SIA_NET (the stand-in services) and /PruebaCrystalWeb
# (the web app), nginx on 127.0.0.1:80 in front.
iniciar_host() {
    mkdir -p "$RUN"
    fastcgi-mono-server4 --applications="/SIA_NET:$PWD/stubs/SIA_NET,/PruebaCrystalWeb:$PWD/002_PruebaCrystalWeb/src" \
        --socket=tcp:127.0.0.1:9000 >"$RUN/fastcgi.log" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"
    nginx -p "$RUN" -c "$PWD/host/nginx.conf"
    for _ in $(seq 60); do
        curl -sf -o /dev/null http://localhost/SIA_NET/ServiciosWeb/swTblCATERPD/swTblCATERPD.asmx && return 0
        sleep 1
    done
    echo "the host did not answer" >&2
    cat "$RUN"/*.log >&2
    return 1
}

detener_host() {
    [ -f "$RUN/nginx.pid" ] && kill "$(cat "$RUN/nginx.pid")" 2>/dev/null || true
    [ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null || true
    rm -f "$RUN/nginx.pid" "$RUN/fastcgi.pid"
}

case "${1:-}" in
    test)
        instalar
        construir
        trap detener_host EXIT
        iniciar_host
        dotnet test --no-build 001_FuncionesGenerales/tests
        dotnet test --no-build 002_PruebaCrystalWeb/tests
        ;;
    start)
        instalar
        construir
        trap detener_host EXIT
        iniciar_host
        echo "serving on http://localhost/ (Ctrl+C stops)"
        wait
        ;;
    *)
        echo "usage: bash run.sh test | bash run.sh start" >&2
        exit 2
        ;;
esac
