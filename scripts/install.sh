#!/usr/bin/env bash
# Installs the Debian packages the project needs to build, run and test (run as root).
set -e
if [ -z "$SKIP_APT" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq \
    mono-complete mono-fastcgi-server4 nginx mariadb-server python3-aiosmtpd \
    xvfb xauth imagemagick openssl >/dev/null
fi
