# Sourced by start.sh and test.sh: the environment that joins the stand-ins of stubs/ to the
# program under Mono. WINDRIVE_ROOT holds drive C: and friends; CUPS_PDF_DIR is the printer's tray.
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
export WINDRIVE_ROOT=${WINDRIVE_ROOT:-$HOME/.windrive}
export CUPS_PDF_DIR=${CUPS_PDF_DIR:-$HOME/PDF}
export LD_LIBRARY_PATH="$stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export CATALOGUE_FOLDER="file://$stubs/img_dl/"
mkdir -p "$WINDRIVE_ROOT" "$CUPS_PDF_DIR"
# Runs a command with the drive mapper loaded, under Xvfb when no display is set.
with_stubs() {
    if [ -z "${DISPLAY:-}" ]; then
        xvfb-run -a -s "-screen 0 1600x1200x24" env LD_PRELOAD="$stubs/bin/windrive.so" "$@"
    else
        LD_PRELOAD="$stubs/bin/windrive.so" "$@"
    fi
}
