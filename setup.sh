#!/usr/bin/env bash
# Installs what the program needs here (Debian's Mono, Xvfb, PostgreSQL, CUPS with cups-pdf, a CJK
# font, poppler-utils) and builds it with the .NET SDK.
set -e
cd "$(dirname "$0")"
pkgs="mono-complete xvfb xauth fonts-wqy-zenhei postgresql cups printer-driver-cups-pdf poppler-utils imagemagick"
if ! dpkg -s $pkgs >/dev/null 2>&1; then
    apt-get update -q >/dev/null
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $pkgs >/dev/null
fi
dotnet build src -v q -nologo
