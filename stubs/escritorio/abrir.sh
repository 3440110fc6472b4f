#!/bin/sh
# Stand-in for the desktop's browser and mail program: it records the address that it is given in
# $ESCRITORIO/abiertas.txt. Mono 6.8's Process.Start of an address runs a program of that very name
# when one is found in PATH; else it finds xdg-open but does not run it (it keeps its first failure).
# So `abrir.sh --en DIR ADDRESS...` makes DIR, for the front of PATH, with this script under each name.
if [ "$1" = "--en" ]; then
    dir=$2
    shift 2
    for direccion in "$@"; do
        mkdir -p "$dir/$(dirname "$direccion")"
        ln -sf "$(readlink -f "$0")" "$dir/$direccion"
    done
    exit
fi
direccion=${1:-${0#"$ESCRITORIO"/}}
echo "Abierta: $direccion"
echo "$direccion" >> "$ESCRITORIO/abiertas.txt"
