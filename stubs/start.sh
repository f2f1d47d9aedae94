#!/usr/bin/env bash
# Starts a program of the suite (SafetyTracking, the default, or another start project's name) with the stand-in servers it talks to:
# the licence and version service stand-in on 127.0.0.1:8642, started here unless it already runs.
# Arguments after the program name go to the program (e.g. a data file).
set -e
top=$(cd "$(dirname "$0")/.." && pwd)
program=${1:-SafetyTracking}
shift || true
if ! (exec 3<>/dev/tcp/127.0.0.1/8642) 2>/dev/null; then
  mono "$top/stubs/LicenseService/bin/Debug/net48/LicenseService.exe" 8642 >/dev/null &
  sleep 2
fi
# Risk Assessment uploads its data file to the vendor's FTP server: Debian's pyftpdlib on 127.0.0.1:2121
# (the library's FTPServer setting) stands in for it, started here unless it already runs; uploads land
# in ~/ftp-uploads.
if [ "$program" = RiskAssessment ] && ! (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null; then
  mkdir -p "$HOME/ftp-uploads"
  /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$HOME/ftp-uploads" \
    -u ftp_user_placeholder -P ftp_password_placeholder >/dev/null 2>&1 &
  sleep 1
fi
export MONO_IOMAP=all
exec mono "$(ls "$top"/*/src/bin/Debug/net48/"$program".exe | head -n 1)" "$@"
