# Sourced by scripts/start.sh and scripts/test.sh: installs what the program needs when it is
# missing (Mono, libgdiplus, Xvfb), sets up the host stand-ins in stubs/ and starts Xvfb when there
# is no display.
root=$(cd "$(dirname "$0")/.." && pwd)
if ! dpkg -s mono-complete libgdiplus xvfb >/dev/null 2>&1; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete libgdiplus xvfb >/dev/null
fi
sh "$root/stubs/registry-setup.sh"
export PATH="$root/stubs:$PATH" MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
    display=:$((90 + $$ % 9))
    Xvfb "$display" -screen 0 1280x1024x24 >/dev/null 2>&1 &
    export DISPLAY=$display
    sleep 1
fi
