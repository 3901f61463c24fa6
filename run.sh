#!/bin/bash
# SIM Galrovio: install what is missing, build, and then either run the tests or start the program.
#   bash run.sh test    installs, builds, loads fresh databases and runs the tests
#   bash run.sh start   installs, builds, loads the databases when missing and starts the program
set -euo pipefail
cd "$(dirname "$0")"
MODE="${1:-test}"

need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb xauth)
dpkg -s libgdiplus >/dev/null 2>&1 || need+=(libgdiplus)
dpkg -s locales >/dev/null 2>&1 || need+=(locales)
command -v soffice >/dev/null || need+=(libreoffice-calc-nogui)
command -v pdftotext >/dev/null || need+=(poppler-utils)
command -v xdg-open >/dev/null || need+=(xdg-utils)
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
if ! locale -a 2>/dev/null | grep -qi '^pt_BR.utf8$'; then
  sed -i 's/^# *pt_BR.UTF-8 UTF-8/pt_BR.UTF-8 UTF-8/' /etc/locale.gen && locale-gen >/dev/null
fi
export LANG=pt_BR.UTF-8 MONO_IOMAP=all

if [ "$MODE" = test ]; then
  dotnet build tests/SIMGalrovio.Tests.vbproj -c Release -nologo -v q
  bash db/setup.sh --reset
  bash stubs/firebird/setup.sh
  bash stubs/Server/start.sh
  RUNNER="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net472*' | head -1)"
  # The tests hand their saved files to an xdg-open that only logs them: the desktop's would start viewers under Xvfb.
  OPENER="${STUB_DIR:-/tmp/simgalrovio-stubs}/bin"
  mkdir -p "$OPENER"
  printf '#!/bin/sh\nprintf "%%s\\n" "$1" >> "%s/xdg-open.log"\n' "$OPENER" > "$OPENER/xdg-open" && chmod +x "$OPENER/xdg-open"
  rc=0
  PATH="$OPENER:$PATH" xvfb-run -a mono "$RUNNER" tests/bin/Release/net48/SIMGalrovio.Tests.dll -parallel none -noshadow -xml tests/bin/resultados.xml || rc=$?
  python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("tests/bin/resultados.xml").getroot().find("assembly")
print("%s passed, %s failed, %s skipped" % (a.get("passed"), int(a.get("failed")) + int(a.get("errors")), a.get("skipped")))
PY
  exit $rc
else
  dotnet build src/SIMGalrovio.vbproj -c Release -nologo -v q
  bash db/setup.sh
  bash stubs/firebird/setup.sh
  bash stubs/Server/start.sh
  cd src/bin/Release/net48
  if [ -n "${DISPLAY:-}" ]; then mono SIM_Galrovio.exe; else xvfb-run -a mono SIM_Galrovio.exe; fi
fi
