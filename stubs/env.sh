# Sourced by test.sh and run.sh: a display (Xvfb when none), the PDF printer (CUPS with cups-pdf),
# the stand-in services and programs of stubs/ on the PATH. STUB_PIDS holds the ids of what it started.
STUBS="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
export MONO_IOMAP=all PATH="$STUBS/bin:$PATH"
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:97
  pgrep -f "Xvfb :97" >/dev/null || { Xvfb :97 -screen 0 1400x900x24 >/dev/null 2>&1 & STUB_PIDS="${STUB_PIDS:-} $!"; sleep 1; }
fi
if [ -x /usr/sbin/cupsd ] && ! lpstat -d 2>/dev/null | grep -q PDF; then
  pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
  sleep 1
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null && lpadmin -d PDF
fi
(echo > /dev/tcp/127.0.0.1/5081) 2>/dev/null || { python3 "$STUBS/services.py" 5081 >/dev/null 2>&1 & STUB_PIDS="${STUB_PIDS:-} $!"; sleep 1; }
