#!/usr/bin/env bash
# Builds the seven sample programs and the stand-ins, runs the tests, or starts one program.
#   ./samples.sh test            build everything, then run the tests under Xvfb with a window manager
#   ./samples.sh start FOLDER    build and start the program in FOLDER (e.g. 007_Sample1SWFPlayer)
set -euo pipefail
cd "$(dirname "$0")"

# The Windows shell's stand-in: Mono loads it for "shell32.dll" from LD_LIBRARY_PATH.
shell32() {
  cc -shared -fPIC -o stubs/shell32/libshell32.so stubs/shell32/shell32.c
  export LD_LIBRARY_PATH="$PWD/stubs/shell32${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
}

case "${1:-}" in
  test)
    shell32
    dotnet build Samples.slnx -nologo -v quiet
    packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
    runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
    # Minimize asks the window manager, so the tests run under one, once it has taken the screen.
    xvfb-run -a -s "-screen 0 1280x1024x24" sh -c "openbox >/dev/null 2>&1 &
      until xprop -root _NET_SUPPORTING_WM_CHECK | grep -q 'window id'; do sleep 0.1; done
      timeout 600 mono '$runner' tests/bin/Debug/net48/SamplesTests.dll -parallel none"
    ;;
  start)
    project=$(ls "${2:?name a program folder, e.g. 007_Sample1SWFPlayer}"/src/*.vbproj)
    shell32
    dotnet build "$project" -nologo -v quiet
    exe=$(dirname "$project")/bin/Debug/net48/$(basename "$project" .vbproj).exe
    if [ -n "${DISPLAY:-}" ]; then exec mono "$exe"; else exec xvfb-run -a mono "$exe"; fi
    ;;
  *)
    sed -n '2,4p' "$0"; exit 2
    ;;
esac
