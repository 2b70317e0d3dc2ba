#!/usr/bin/env bash
# Starts the example under Mono: a form with one Meteo control, fed by the forecast stand-in.
# bash start.sh [OneDayIcon|OneDay|SeveralDays] [Metric|Imperial] [LAT LON]
# Without LAT LON the control locates itself: GEO_POSITION ("lat;lon") gives the position.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Meteo.slnx -nologo -v q
export GEO_POSITION=${GEO_POSITION:-48.85;2.35}
bash stubs/with-forecast.sh mono example/bin/Debug/net48/Example.exe demo-key "$@"
