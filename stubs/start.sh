#!/usr/bin/env bash
# Starts the launcher under Mono in the working folder run/, where the stand-in (StandInProgram.vb)
# stands as the installer and, given "installed", as the recorder too; each start is noted in
# run/launched.log. Mono needs each one twice: under the literal "C:\..." name, with its run bit,
# and under the folder tree that name gives with slashes.
set -e
top=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$top/src/MP3Recorder2008.vbproj" -nologo -v q
dotnet build "$top/stubs/StandInProgram.vbproj" -nologo -v q
rm -rf "$top/run" && mkdir "$top/run" && cd "$top/run"
place() {
    local name="C:\\Program Files\\Pelsanex.co.uk MP3 Recorder\\$1"
    cp "$top/stubs/bin/Debug/net48/StandInProgram.exe" "$name" && chmod +x "$name"
    mkdir -p "C:/Program Files/Pelsanex.co.uk MP3 Recorder" && cp "$name" "${name//\\//}"
}
place MP3Recorder.exe
if [ "${1:-}" = installed ]; then place Recordmix.exe; fi
exec mono "$top/src/bin/Debug/net48/MP3Recorder2008.exe"
