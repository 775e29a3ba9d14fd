#!/usr/bin/env bash
# Dorrira とテストをビルドし、Mono と Xvfb の上でテストを実行する。足りない Debian パッケージは先に入れる。
set -euo pipefail
cd "$(dirname "$0")/.."
packages="mono-devel libmono-system-windows-forms4.0-cil libmono-system-xml-linq4.0-cil libmono-i18n-cjk4.0-cil xvfb xauth fonts-noto-cjk"
missing=$(for p in $packages; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
  sudo=$([ "$(id -u)" = 0 ] || echo sudo)
  $sudo apt-get update
  DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y $missing
fi
dotnet build tests/Dorrira.Tests.vbproj
nuget=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
MONO_IOMAP=all xvfb-run -a mono "$nuget/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/Dorrira.Tests.dll
