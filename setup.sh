#!/usr/bin/env bash
# Prepares this machine (Debian, as root) for CabXpress 2.0: Mono with Windows Forms, an X server
# for the tests, fonts that fit the forms' labels (Liberation for Arial, Wine's Tahoma), and the
# vendor's host names pointed at this machine, where the server stand-ins run.
set -e
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! command -v fc-list >/dev/null || [ ! -f /usr/share/wine/fonts/tahoma.ttf ] \
   || ! fc-list | grep -q LiberationSans; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update
  apt-get install -y --no-install-recommends mono-complete xvfb xauth fontconfig fonts-liberation fonts-wine
fi
if ! fc-match Tahoma | grep -q tahoma; then
  mkdir -p /usr/local/share/fonts
  ln -sf /usr/share/wine/fonts/tahoma.ttf /usr/share/wine/fonts/tahomabd.ttf /usr/local/share/fonts/
  fc-cache -f >/dev/null
fi
grep -q "catalogdb.0000000.dbhost.example" /etc/hosts \
  || echo "127.0.0.1 www.vendor.example www.appcatalog.example catalogdb.0000000.dbhost.example" >> /etc/hosts
