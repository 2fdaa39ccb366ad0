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
  mkdir -p "$tmp/home" "$tmp/reg"
  HOME="$tmp/home" MONO_REGISTRY_PATH="$tmp/reg" MONO_IOMAP=all \
    timeout 900 xvfb-run -a mono "$runner" "$dll" -noshadow -parallel none | tee "$tmp/out.txt" || { status=1; echo "Total: 1, Errors: 1, Failed: 0 ($dll did not finish)" >> "$tmp/out.txt"; }
  rm -rf "$tmp/home" "$tmp/reg"
  cat "$tmp/out.txt" >> "$tmp/all.txt"
done
grep -oE "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$tmp/all.txt" |
  awk -F'[:,] *' '{t+=$2; e+=$4; f+=$6} END {printf "%d passed, %d failed\n", t-e-f, e+f}'
exit $status
