#!/bin/sh
# Stand-in for the installer's install.bat, which VSP runs from its own folder on its first run
# and when the SEC service is not running: it starts the SEC service stand-in, which serves the
# pipe SEC_PIPE, and returns once the pipe is there.
pipe="${VSP_PIPE_DIR:-/tmp/vsp-pipe}/SEC_PIPE"
[ -e "$pipe" ] && exit 0
nohup mono "$(dirname "$0")/SecPipeService.exe" >/dev/null 2>&1 &
for i in $(seq 50); do
    [ -e "$pipe" ] && exit 0
    sleep 0.1
done
exit 1
