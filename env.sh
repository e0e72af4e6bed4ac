# Sourced by test.sh and start.sh: an X display of its own (Xvfb with openbox) for the tests or when none is set, the PDF printer (stand-in for a real printer), and Mono's settings.
export MONO_IOMAP=all LANG=en_US.UTF-8
# Faces that measure as the forms were designed with (see fonts.conf).
export FONTCONFIG_FILE="$PWD/fonts.conf"
if [ -z "${DISPLAY:-}" ] || [ -n "${OWN_DISPLAY:-}" ]; then
  # Xvfb picks a free display itself and writes its number once it is ready (a stale lock of an
  # earlier run is no obstacle). A window manager too: without one no window is ever activated,
  # and frmMAIN opens its log-in dialog on its first Activated event.
  xnum=$(mktemp)
  Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$xnum" >/dev/null 2>&1 &
  xpid=$!
  for _ in $(seq 300); do [ -s "$xnum" ] && break; sleep 0.1; done
  export DISPLAY=:$(head -1 "$xnum")
  rm -f "$xnum"
  openbox >/dev/null 2>&1 &
  wpid=$!
  trap 'kill $wpid $xpid 2>/dev/null' EXIT
  sleep 2
fi
if ! lpstat -d 2>/dev/null | grep -q PDF; then
  pgrep -x cupsd >/dev/null || cupsd
  sleep 1
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd && lpadmin -d PDF
fi
