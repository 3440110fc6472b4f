#!/bin/sh
# The README's start command: the activator started as its users start it, from the folder of the
# product that it activates, with the stand-ins: the activation service, the product (its licence
# number registered first, as the product saves it) and the desktop's opener of addresses.
set -e
cd "$(dirname "$0")/.."
dotnet build stubs/producto/GestorComercio.vbproj
dotnet build stubs/srvActivar/srvActivar.vbproj
mono stubs/srvActivar/bin/Debug/net48/srvActivar.exe &
trap "kill $!" EXIT
sleep 1
mono stubs/producto/bin/Debug/net48/GestorComercio.exe 1234567
ESCRITORIO=$(mktemp -d)
export ESCRITORIO PATH="$ESCRITORIO:$PATH"
sh stubs/escritorio/abrir.sh --en "$ESCRITORIO" http://www.activacion.example mailto:info@soporte.example
cd stubs/producto/bin/Debug/net48
mono apActivador.exe
