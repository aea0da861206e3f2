#!/usr/bin/env bash
# Builds, tests and starts the report generator on Debian: Mono under X, CUPS with cups-pdf.
#   ./run.sh test    installs what is missing, builds and runs the tests under Xvfb
#   ./run.sh start   installs what is missing, builds and starts the program
set -e
cd "$(dirname "$0")"

setup() {
    local pkgs="mono-devel libgdiplus xvfb xauth cups printer-driver-cups-pdf sqlite3 fonts-dejavu-core poppler-utils"
    local missing="" p
    for p in $pkgs; do dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"; done
    if [ -n "$missing" ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
    fi
    # The printer: a CUPS daemon with the cups-pdf queue as default, which writes each job
    # as a PDF in ~/PDF.
    pgrep -x cupsd >/dev/null || cupsd
    for p in $(seq 30); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
    lpstat -p PDF >/dev/null 2>&1 ||
        lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
    lpadmin -d PDF
}

case "$1" in
    test)
        setup
        dotnet build ReportGenerator.slnx
        xvfb-run -a -s "-screen 0 1024x768x24" dotnet test ReportGenerator.slnx --no-build
        ;;
    start)
        setup
        dotnet build ReportGenerator/ReportGenerator.vbproj
        cd ReportGenerator/bin/Debug/net48
        if [ -z "$DISPLAY" ]; then
            exec xvfb-run -a -s "-screen 0 1024x768x24" env MONO_IOMAP=all mono ReportGenerator.exe
        fi
        MONO_IOMAP=all exec mono ReportGenerator.exe
        ;;
    *)
        echo "usage: $0 test|start" >&2
        exit 2
        ;;
esac
