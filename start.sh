#!/usr/bin/env bash
# Builds the program and the vendor stand-in (stubs/VendorServer), installs the program once into
# run/ (an update put in place there stays), points its two service settings at the stand-in on
# 127.0.0.1:$PORT, runs it under Mono from its own folder, and stops the stand-in when it ends.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8123}
mkdir -p publish run
dotnet build src -nologo -v q
dotnet build stubs/VendorServer -nologo -v q -o stubs/VendorServer/bin/out
cp -rn src/bin/Debug/net48/. run/
sed -i "s#http://203.0.113.10#http://127.0.0.1:$PORT#; s#http://www.vendor.example/focus/ERP#http://127.0.0.1:$PORT/focus/ERP#" run/FocusDigiSign.exe.config
mono stubs/VendorServer/bin/out/VendorServer.exe "$PORT" publish &
server=$!
trap 'kill $server' EXIT
sleep 1
cd run
MONO_IOMAP=all mono FocusDigiSign.exe "$@"
