#!/usr/bin/env bash
# Installs, as root, the Debian packages that building, testing and starting the tool need under
# Mono (the .NET SDK itself is on the machine already).
set -e
apt-get update
DEBIAN_FRONTEND=noninteractive apt-get install -y mono-runtime mono-devel \
    libmono-system-windows-forms4.0-cil libmono-i18n-cjk4.0-cil libmono-system-xml-linq4.0-cil \
    xvfb openbox socat gcc fonts-ipafont-gothic
