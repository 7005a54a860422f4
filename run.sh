#!/usr/bin/env bash
# bash run.sh test : installs what is missing, builds, runs all tests.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all

instalar() {
    local faltan=()
    for p in mono-complete; do
        dpkg -s "$p" >/dev/null 2>&1 || faltan+=("$p")
    done
    if [ ${#faltan[@]} -gt 0 ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${faltan[@]}" >/dev/null
    fi
}

case "${1:-}" in
    test)
        instalar
        dotnet test 001_FuncionesGenerales/tests
        ;;
    *)
        echo "uso: bash run.sh test" >&2
        exit 2
        ;;
esac
