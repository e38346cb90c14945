#!/bin/sh
# Stand-in for the installer's uninst.bat, which Uninstall runs from its own folder: it stops
# the SEC service stand-in and takes its pipe away.
pipe="${VSP_PIPE_DIR:-/tmp/vsp-pipe}/SEC_PIPE"
[ -f "$pipe.pid" ] && kill "$(cat "$pipe.pid")" 2>/dev/null
rm -f "$pipe" "$pipe.pid"
echo "The SEC service is stopped."
