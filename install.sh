#!/usr/bin/env bash
# Install step: the Debian packages the program needs, the CUPS PDF printer, the build, and the
# program folder where the program looks for it (ApplicationFolder in
# Form1.DelayRunsChecksAndCalibrations.vb: the ProgramFiles special folder, empty under Mono, so
# the folder lies at the file system root).
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v cupsd >/dev/null \
   || [ ! -e /usr/lib/cups/backend/cups-pdf ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends \
    mono-complete xvfb xauth cups printer-driver-cups-pdf
fi
# The printer: a PDF queue, started with cupsd where none runs.
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 1 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
dotnet build src/PELLEVONetworkTest.vbproj -nologo -v q -clp:ErrorsOnly
PROGRAM_FOLDER="/Bellefen&Prisator/1GA68 Live Network Test"
mkdir -p "$PROGRAM_FOLDER"
cp -r src/ProgramFolder/. "$PROGRAM_FOLDER/"
