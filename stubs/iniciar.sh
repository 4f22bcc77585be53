#!/usr/bin/env bash
# Starts ZENVELIN against the stand-ins: builds the program and AfipStub, makes a fresh database in
# run/ from src/DBL/solrotia.sql and the try data stubs/datos.sql, starts AfipStub on 127.0.0.1:8765,
# points the program's web-service settings at it, and runs `mono ZENVELIN.exe` with the arguments
# given (a company id, or none for the login). The stand-in is stopped when the program ends.
set -euo pipefail
raiz=$(cd "$(dirname "$0")/.." && pwd)
puerto=8765
run="$raiz/run"

dotnet build "$raiz/src/ZENVELIN.vbproj" -nologo -v q -clp:ErrorsOnly
dotnet build "$raiz/stubs/AfipStub/AfipStub.vbproj" -nologo -v q -clp:ErrorsOnly

mkdir -p "$run"
cp -r "$raiz/src/bin/Debug/net48/." "$run/"
cp "$raiz/stubs/certificado.p12" "$run/"
rm -f "$run/solrotia.db"
sqlite3 "$run/solrotia.db" < "$raiz/src/DBL/solrotia.sql"
sqlite3 "$run/solrotia.db" < "$raiz/stubs/datos.sql"
sed -i -e "s#https://wsaahomo.afip.gov.ar#http://127.0.0.1:$puerto#" \
       -e "s#https://wswhomo.afip.gov.ar#http://127.0.0.1:$puerto#" \
       -e "s#https://www.google.com#http://127.0.0.1:$puerto/#" "$run/ZENVELIN.exe.config"

mono "$raiz/stubs/AfipStub/bin/Debug/net48/AfipStub.exe" "$puerto" &
stub=$!
trap 'kill $stub 2>/dev/null || true' EXIT
for _ in $(seq 50); do (exec 3<>"/dev/tcp/127.0.0.1/$puerto") 2>/dev/null && break; sleep 0.2; done

cd "$run"
mono ZENVELIN.exe "$@"
