#!/usr/bin/env bash
# Installs Debian's Mono, WinForms and libgdiplus packages, Xvfb and a Japanese font, then builds.
set -eu
cd "$(dirname "$0")/.."
if ! dpkg -s mono-devel libmono-system-windows-forms4.0-cil libgdiplus xvfb xauth fonts-ipafont-gothic >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-runtime mono-devel libmono-system-windows-forms4.0-cil \
    libgdiplus xvfb xauth fonts-ipafont-gothic >/dev/null
fi
dotnet build src/part.vbproj -nologo -v q
