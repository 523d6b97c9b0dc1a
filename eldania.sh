#!/usr/bin/env bash
# Builds EldaNia and runs it under Mono: "./eldania.sh start" starts the program against the
# drive stand-in on /dev/ttyUSB0, "./eldania.sh test" runs the tests.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
mode=${1:-start}

# Mono sends the program's Chr() text as Windows-1252 only under a locale whose codeset has
# that name.
if ! locale -a | grep -qi '^en_US.windows1252$'; then
  zcat /usr/share/i18n/charmaps/CP1252.gz | sed 's/^<code_set_name>.*/<code_set_name> WINDOWS-1252/' > /tmp/WINDOWS-1252
  localedef -i en_US -f /tmp/WINDOWS-1252 en_US.WINDOWS-1252 || true
fi
export LC_ALL=en_US.WINDOWS-1252 MONO_IOMAP=all

# The printer's stand-in: CUPS with a cups-pdf queue as the default printer.
lpstat -r 2>/dev/null | grep -q 'is running' || { cupsd; sleep 1; }
if ! lpstat -v PDF >/dev/null 2>&1; then
  lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
  lpoptions -d PDF >/dev/null
fi

# The user's display, or Xvfb's with a window manager (the program reads its active form).
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:97
  if ! xdpyinfo >/dev/null 2>&1; then
    Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    sleep 1
    matchbox-window-manager >/dev/null 2>&1 &
  fi
fi

if [ "$mode" = test ]; then
  dotnet build -nologo -v q "$here/tests/EldaNia.Tests.vbproj"
  export XDG_CONFIG_HOME=$(mktemp -d)
  cd "$here/tests/bin/Debug/net48"
  set +e
  mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" EldaNia.Tests.dll -parallel none -noshadow -noappdomain "${@:2}" | tee /tmp/eldania-tests.log
  status=${PIPESTATUS[0]}
  awk '/Total:/ { gsub(",", ""); print ($3 - $5 - $7 - $9) " passed, " ($5 + $7) " failed" }' /tmp/eldania-tests.log | tail -n 1
  exit "$status"
fi

dotnet build -nologo -v q "$here/src/EldaNia.vbproj"
dotnet build -nologo -v q "$here/stubs/DriveStandIn/DriveStandIn.vbproj"
folder="${XDG_CONFIG_HOME:-$HOME/.config}/Prirerel Design/SLIM Series"
mkdir -p "$folder"
[ -f "$folder/CUSTOMER.INI" ] || cp "$here/src/CUSTOMER.INI" "$folder/"
if [ ! -e /dev/ttyUSB0 ]; then
  socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=/tmp/eldania-drive0 &
  sleep 1
  mono "$here/stubs/DriveStandIn/bin/Debug/net48/DriveStandIn.exe" /tmp/eldania-drive0 &
fi
cd "$here/src/bin/Debug/net48"
exec mono EldaNia.exe
