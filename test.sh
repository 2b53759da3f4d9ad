#!/bin/bash
# Builds every project in All.sln and runs every test project it lists under Mono (under Xvfb, since
# some tests make forms). Ends with one line "N passed, N failed" summed over all test projects.
cd "$(dirname "$0")"
export MONO_IOMAP=all MONO_WINFORMS_XIM_STYLE=disabled
bash stubs/user32/build.sh > /dev/null || exit 1
export MONO_CONFIG="$PWD/stubs/user32/bin/mono.config"
if ! dotnet build All.sln -nologo -v q > /tmp/suite-build.log 2>&1; then
  grep -E " error " /tmp/suite-build.log | sed 's/ \[.*//' | sort -u | head -50
  echo "build failed"; exit 1
fi
# One X display for all tests, on a display number nobody uses.
n=90; while [ -e /tmp/.X11-unix/X$n ] || [ -e /tmp/.X$n-lock ]; do n=$((n+1)); done
Xvfb :$n -screen 0 1280x1024x24 -nolisten tcp -noreset > /dev/null 2>&1 & xvfb=$!
trap 'kill $xvfb 2> /dev/null' EXIT
for i in $(seq 50); do [ -e /tmp/.X11-unix/X$n ] && break; sleep 0.1; done
export DISPLAY=:$n
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
# Tests keep their settings (Mono's registry lives under $HOME/.mono) in a home of their own, so the
# user's saved logins and stored values stay as they were.
export HOME=$(mktemp -d); trap 'kill $xvfb 2> /dev/null; rm -rf "$HOME"' EXIT
passed=0; failed=0
for proj in $(dotnet sln All.sln list | grep -E '^tests' | tr '\\' '/'); do
  dir=$(dirname "$proj"); name=$(basename "$proj"); name=${name%.*}
  dll="$dir/bin/Debug/net48/$name.dll"
  out=$(timeout -k 10 900 mono "$RUNNER" "$dll" -noshadow -parallel none 2>&1)
  echo "$out" | grep -E -A8 '\[FAIL\]|Total:' | head -60
  total=$(echo "$out" | sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' | tail -1)
  if [ -z "$total" ]; then echo "$name: the runner gave no summary"; echo "$out" | tail -20; failed=$((failed+1)); continue; fi
  set -- $total
  passed=$((passed + $1 - $3 - $4)); failed=$((failed + $2 + $3))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
