#!/bin/bash
# Starts the wizard as a user would, with the stand-ins of stubs/ (see README.md). The run folder
# run/ (downloads, registry, home, working folder) stays from one start to the next.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
run=$root/run
dotnet build "$root/src" -v q -nologo
dotnet build "$root/stubs" -v q -nologo
mkdir -p "$run/app" "$run/downloads" "$run/registry" "$run/home" "$run/work" /CYRIVO/Temp /BW2
cp -r "$root/src/bin/Debug/net48/." "$run/app/"
cp "$root/stubs/bin/Debug/net48/WindowsStandIns.exe" "$run/app/"
for name in ndp48-web.exe VC_redist.x64.exe BW2Startup.exe; do
  cp "$root/stubs/bin/Debug/net48/WindowsStandIns.exe" "$run/downloads/$name"
done
# Drive C: stands in the working folder: Mono's file calls take "C:\CYRIVO\Temp" as one folder
# name there, while its Process.Start looks in /CYRIVO/Temp.
ln -sfn /CYRIVO/Temp "$run/work/C:\\CYRIVO\\Temp"
ln -sfn /BW2 "$run/work/C:\\BW2"
# Finish switches to "C:\BW2" and starts "C:\BW2\BW2Startup.exe" from there, so /BW2 holds the link too.
ln -sfn . "/BW2/C:\\BW2"

port=$(python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
python3 -m http.server "$port" --bind 127.0.0.1 --directory "$run/downloads" >"$run/server.log" 2>&1 &
started=$!
if [ -z "$DISPLAY" ]; then
  Xvfb :77 -screen 0 1280x800x24 >/dev/null 2>&1 &
  started="$started $!"
  export DISPLAY=:77
fi
trap 'kill $started 2>/dev/null' EXIT
until (echo >"/dev/tcp/127.0.0.1/$port") 2>/dev/null; do sleep 0.2; done

sed -e "s#https://go.microsoft.com/fwlink/?LinkId=2085155#http://127.0.0.1:$port/ndp48-web.exe#" \
    -e "s#https://aka.ms/vs/17/release/vc_redist.x64.exe#http://127.0.0.1:$port/VC_redist.x64.exe#" \
    -e "s#https://updates.example/updates/cyrivo/setup/BW2Startup.exe#http://127.0.0.1:$port/BW2Startup.exe#" \
    "$root/src/bin/Debug/net48/CyvoLin.exe.config" >"$run/app/CyvoLin.exe.config"
cd "$run/work"
MONO_REGISTRY_PATH="$run/registry" HOME="$run/home" mono "$run/app/CyvoLin.exe"
