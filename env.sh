# Sourced by test.sh and start.sh: an X display (Xvfb with openbox) when none is set, the PDF printer (stand-in for a real printer), and Mono's settings.
export MONO_IOMAP=all LANG=en_US.UTF-8
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  # A window manager too: without one no window is ever activated, and frmMAIN opens its log-in
  # dialog on its first Activated event.
  [ -e /tmp/.X99-lock ] || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 2; openbox >/dev/null 2>&1 & sleep 1; }
fi
if ! lpstat -d 2>/dev/null | grep -q PDF; then
  pgrep -x cupsd >/dev/null || cupsd
  sleep 1
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd && lpadmin -d PDF
fi
