#!/usr/bin/env bash
# Starts Intrastat2013 under Mono: builds it if needed, starts the stand-ins of the outside
# services (licence activation, VAT numbers), makes the empty database file and the Modelli
# folder where the program looks for them, puts the stand-ins of the updater and of the access
# log where the program starts them, sets up the PDF printer (CUPS) as the default printer,
# then runs the program (under Xvfb without a display).
set -e
cd "$(dirname "$0")"
EXE=Intrastat2013/bin/Release/net48/Intrastat2013.exe
AGG=stubs/ZallaFenLiveUpdate/bin/Release/net48
LOG=stubs/ZallaFenLogAccesso/bin/Release/net48
[ -f "$EXE" ] && [ -f "$AGG/ZallaFenLiveUpdate.exe" ] && [ -f "$LOG/ZallaFenLogAccesso.exe" ] ||
    dotnet build Intrastat2013.slnx -c Release -v q -nologo
LIVEUPDATE=/WelvaNor/ZallaFenLiveUpdate   # ProgramFiles\WelvaNor\ZallaFenLiveUpdate under Mono
mkdir -p "$LIVEUPDATE"
cp "$AGG/ZallaFenLiveUpdate.exe" "$AGG/rilasci.txt" "$LOG/ZallaFenLogAccesso.exe" "$LIVEUPDATE/"
bash stubs/avvia-servizi.sh
bash stubs/stampante-pdf.sh >/dev/null
DATI=/usr/share/ZallaFen/Intrastat2013   # CommonApplicationData\ZallaFen\Intrastat2013 under Mono
mkdir -p "$DATI/Modelli" "$HOME/Templates"
[ -f "$DATI/Dati2013.mdb" ] || : > "$DATI/Dati2013.mdb"
cp Intrastat2013/Modelli/* "$DATI/Modelli/"
export MONO_IOMAP=all LANG=it_IT.UTF-8
if [ -n "$DISPLAY" ]; then mono "$EXE"; else xvfb-run -a mono "$EXE"; fi
