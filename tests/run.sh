#!/usr/bin/env bash
# The one test command: installs and starts what the tests need, builds the solution and runs
# every test project under Mono and Xvfb. Run from the repository root: bash tests/run.sh
set -eu
cd "$(dirname "$0")/.."
pkgs="mono-complete xvfb xauth libgdiplus fonts-liberation fonts-wine unixodbc odbc-mariadb mariadb-server"
if ! dpkg -s $pkgs >/dev/null 2>&1; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $pkgs
fi
# The database tests create their own databases, users and DSNs on this server.
if ! mysqladmin ping >/dev/null 2>&1; then
  (service mariadb start || service mysql start) >/dev/null
fi
export MONO_IOMAP=all
# A time zone far from UTC, so that a date or time shifted to or from local time shows.
export TZ=Pacific/Kiritimati
dotnet build All.slnx
status=0
for p in tests/*/*.csproj tests/*/*.vbproj; do
  xvfb-run -a dotnet test "$p" --no-build 2>&1 | tee -a /tmp/test-output.$$ || status=1
done
awk '/^(Passed|Failed)!/ { for (i = 1; i <= NF; i++) { if ($i == "Passed:") p += $(i+1); if ($i == "Failed:") f += $(i+1) } }
     END { printf "%d passed, %d failed\n", p, f }' /tmp/test-output.$$
rm -f /tmp/test-output.$$
exit $status
