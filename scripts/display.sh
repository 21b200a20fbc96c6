# Sourced by tool.sh and installer.sh: without $DISPLAY, a virtual screen (Xvfb) on display
# ${XVFB_DISPLAY:-:99}, started here when none runs there, and stopped when the script ends.
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY="${XVFB_DISPLAY:-:99}"
    if [ ! -S "/tmp/.X11-unix/X${DISPLAY#:}" ]; then
        Xvfb "$DISPLAY" -screen 0 1024x768x24 -nolisten tcp >/dev/null 2>&1 &
        XVFB_PID=$!
        trap 'kill "$XVFB_PID" 2>/dev/null || true' EXIT
        for _ in $(seq 50); do [ -S "/tmp/.X11-unix/X${DISPLAY#:}" ] && break; sleep 0.1; done
    fi
    echo "display $DISPLAY" >&2
fi
