#!/bin/sh
# Stand-in for the Windows registry key that CheckRegistry opens,
# HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Windows, which every Windows
# has. Mono keeps the registry in folders under ~/.mono/registry, and a key exists once its folder
# does: this makes the folder, with no values in it.
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows nt/currentversion/windows"
