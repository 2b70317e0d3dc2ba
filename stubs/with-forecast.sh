#!/usr/bin/env bash
# Runs a command with the forecast stand-in (stubs/OpenWeatherMap) started in the background on
# 127.0.0.1 and OPENWEATHERMAP_URL pointed at it. The key it accepts is demo-key.
port=${FORECAST_PORT:-18765}
mono "$(dirname "$0")/OpenWeatherMap/bin/Debug/net48/OpenWeatherMap.exe" "$port" demo-key &
server=$!
trap 'kill $server' EXIT
for i in $(seq 50); do (echo > "/dev/tcp/127.0.0.1/$port") 2>/dev/null && break; sleep 0.2; done
OPENWEATHERMAP_URL=http://127.0.0.1:$port "$@"
