#!/usr/bin/env bash
# Builds and starts the program under Mono, with the stand-in sign-in service (stubs/) on 127.0.0.1.
set -e
cd "$(dirname "$0")"
port=${SIGNIN_PORT:-8642}
dotnet build -v q -nologo stubs/SignIn.vbproj
dotnet build -v q -nologo src/App.vbproj
mono stubs/bin/Debug/net48/SignIn.exe 127.0.0.1 "$port" stubs/accounts.txt &
stub=$!
trap 'kill $stub' EXIT
config=src/bin/Debug/net48/Continue.exe.config
sed -i "s#<value>http[^<]*</value>#<value>http://127.0.0.1:$port/jqueryapi/api.php</value>#" "$config"
mono src/bin/Debug/net48/Continue.exe
