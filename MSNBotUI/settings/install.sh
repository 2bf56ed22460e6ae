#!/bin/sh
# Creates the settings the program's installer would have made, when they are absent:
# HKEY_CURRENT_USER\Software\Lanlavia Technology with its Configuration key (first administrator
# name "admin", password "admin" stored as msnbot.cryptAdminPassword makes it, language EN) and its
# empty bots key. Mono keeps HKEY_CURRENT_USER in ~/.mono/registry/CurrentUser, one folder a key
# (names in lower case) and a values.xml for its values. Run it again: it changes nothing.
set -e
reg="$HOME/.mono/registry/CurrentUser"
key="$reg/software/lanlavia technology"
[ -d "$key" ] && exit 0
mkdir -p "$reg"
cp -R "$(dirname "$0")/CurrentUser/." "$reg/"
mkdir -p "$key/bots"
