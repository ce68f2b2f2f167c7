#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, then under Mono either starts the program
# (bash run.sh) or runs the tests (bash run.sh test), with the Windows folder, the registry, the
# browser and the licence service all on this machine (stand-ins in stubs/).
set -eu
top=$(cd "$(dirname "$0")" && pwd)
[ -n "${DISPLAY:-}" ] || exec xvfb-run -a -s "-screen 0 1024x768x24" bash "$0" "$@"
dotnet build "$top/tests/JalroVo.Tests.vbproj" -nologo -v q
if [ "${1:-}" = test ]; then state=$(mktemp -d); else state=$top/.local; fi
mkdir -p "$state/windir" "$state/registry"
export WINDIR=$state/windir MONO_REGISTRY_PATH=$state/registry MONO_IOMAP=all
export http_proxy=http://127.0.0.1:8642 PATH=$top/stubs:$PATH
mono "$top/stubs/LicenceService/bin/Debug/net48/LicenceService.exe" & service=$!
trap 'kill $service' EXIT
sleep 1
cd "$state"
if [ "${1:-}" = test ]; then
    mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
        "$top/tests/bin/Debug/net48/JalroVo.Tests.dll" -noshadow -parallel none
else
    mono "$top/src/bin/Debug/net48/sydelia.exe"
fi
