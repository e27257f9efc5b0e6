#!/usr/bin/env bash
# Stand-in for Windows' registry: points Mono's own registry (MONO_REGISTRY_PATH) at the
# git-ignored folder .registry/, makes the key SYSTEM\CurrentControlSet\Control\Keyboard Layout
# that every Windows has (Mono keeps key names in lower case), and starts the built program.
set -e
cd "$(dirname "$0")/.."
export MONO_REGISTRY_PATH="$PWD/.registry"
mkdir -p "$MONO_REGISTRY_PATH/LocalMachine/system/currentcontrolset/control/keyboard layout"
exec mono src/bin/Debug/net48/WindowsKeyToggler.exe "$@"
