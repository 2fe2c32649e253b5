# Sourced by ./start and tests/run: what the program needs on this machine. The calling script
# runs again in the network namespace "timeserver", which has loopback only, so the program
# reaches the stand-ins on 127.0.0.1 and never the time servers whose addresses it names.
# Mono reads the program's backslash paths, the culture is German, the stand-ins of stubs/ are
# used (notepad.exe on PATH, the time and web server started on 127.0.0.1, http_proxy pointing
# at the latter), and an X display with a window manager is started where there is none.
if [ "$(ip netns identify $$)" != timeserver ]; then
  ip netns list | grep -qw timeserver || { ip netns add timeserver && ip -n timeserver link set lo up; }
  exec ip netns exec timeserver bash "$0" "$@"
fi
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export MONO_IOMAP=all LANG=de_DE.UTF-8 http_proxy=http://127.0.0.1:8013 PATH="$stubs:$PATH"
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  while [ ! -e /tmp/.X11-unix/X99 ]; do sleep 0.2; done
  openbox >/dev/null 2>&1 &
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/8013) 2>/dev/null; then
  mono "$stubs/Server/bin/Debug/net48/Server.exe" 13 8013 "$stubs/TimeServerVer.txt" >/dev/null 2>&1 &
  until (exec 3<>/dev/tcp/127.0.0.1/8013) 2>/dev/null; do sleep 0.2; done
fi
