#!/usr/bin/env bash
# Installs what is missing (Mono, Xvfb, libgdiplus), builds every project of App.sln and runs all
# tests under Mono, each test run with HOME and the Mono registry in temporary folders.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! ldconfig -p | grep -q libgdiplus; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb libgdiplus xauth >/dev/null
fi
dotnet build App.sln -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
tmp=$(mktemp -d)
trap 'rm -rf "$tmp"' EXIT
status=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  # A run that does not finish (a window test caught in Mono's X11 loop) is tried once more.
  for try in 1 2; do
    mkdir -p "$tmp/home" "$tmp/reg"
    HOME="$tmp/home" MONO_REGISTRY_PATH="$tmp/reg" MONO_IOMAP=all \
      timeout 600 xvfb-run -a mono "$runner" "$dll" -noshadow -parallel none > "$tmp/out.txt" 2>&1 && rc=0 || rc=$?
    rm -rf "$tmp/home" "$tmp/reg"
    cat "$tmp/out.txt"
    grep -q "Total: " "$tmp/out.txt" && break
  done
  [ "$rc" = 0 ] || status=1
  grep -q "Total: " "$tmp/out.txt" || echo "Total: 1, Errors: 1, Failed: 0 ($dll did not finish)" >> "$tmp/out.txt"
  cat "$tmp/out.txt" >> "$tmp/all.txt"
done
grep -oE "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$tmp/all.txt" |
  awk -F'[:,] *' '{t+=$2; e+=$4; f+=$6} END {printf "%d passed, %d failed\n", t-e-f, e+f}'
exit $status
