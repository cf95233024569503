#!/usr/bin/env bash
# Builds the solution and runs every test under Mono and Xvfb; prints "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build Intrastat2013.slnx -c Release -v q -nologo -clp:ErrorsOnly
bash stubs/stampante-pdf.sh >/dev/null
bash stubs/avvia-servizi.sh
trap "bash stubs/avvia-servizi.sh stop" EXIT
mkdir -p "$HOME/Templates"
export MONO_IOMAP=all LANG=it_IT.UTF-8
RUNNER="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
set +e
xvfb-run -a mono "$RUNNER" tests/Intrastat2013.Tests/bin/Release/net48/Intrastat2013.Tests.dll -noshadow -xml /tmp/intrastat2013-test.xml
ESITO=$?
set -e
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse('/tmp/intrastat2013-test.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed")
PY
exit $ESITO
