#!/usr/bin/env bash
# Sets up the stand-ins for the Windows hosts and the campus server on this machine (see README), then
# builds the program and starts it from its output folder, or, given a command, runs that command instead.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
run="$here/.run"
mkdir -p "$run" /WINDOWS/system32
export STUBS_RECORD=${STUBS_RECORD:-$run/record.log} MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit PATH="$here/bin:$PATH"
ln -sf "$here/bin/cmd.exe" /WINDOWS/system32/cmd.exe
grep -q " escritorio.example" /etc/hosts || echo "127.0.0.1 escritorios.example escritorio.example" >> /etc/hosts
# A subject of its own for each certificate: cert-sync keeps one per subject and drops a new one of the same.
[ -f "$run/cert.pem" ] || openssl req -x509 -newkey rsa:2048 -nodes -days 365 -subj "/CN=escritorio.example/OU=$(date +%s%N)" \
  -addext "subjectAltName=DNS:escritorio.example,DNS:escritorios.example" -keyout "$run/key.pem" -out "$run/cert.pem" 2>/dev/null
cert-sync --user "$run/cert.pem" >/dev/null
if ! (exec 3<>/dev/tcp/127.0.0.1/443) 2>/dev/null; then
  (cd "$here/server" && exec openssl s_server -quiet -accept 443 -cert "$run/cert.pem" -key "$run/key.pem" -WWW) &
  trap "kill $!" EXIT
fi
if [ $# -gt 0 ]; then "$@"; exit; fi
dotnet build -nologo -v q "$here/../src" -o "$run/app"
dotnet build -nologo -v q "$here/mono-webkit" -o "$run/app"
cd "$run/app" && mono reservaspractica.exe
