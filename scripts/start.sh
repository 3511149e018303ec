#!/usr/bin/env bash
# Starts one program the way its users run it: bash scripts/start.sh 003|004|005|008|011
# Builds it if needed, starts the web stand-in on 127.0.0.1 as the HTTP proxy, then runs the
# program under Mono (under xvfb-run where no display is set).
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
case "${1:-}" in
  003*) proj=003_SeoBuilder/src/SeoBuilder.vbproj; exe=SeoBuilder.exe ;;
  004*) proj=004_ZalleNix/src/App.vbproj; exe=百度关键词助手.exe ;;
  005*) proj=005_LinkBuilder/src/App.vbproj; exe=外链建设者.exe ;;
  008*) proj=008_Update/src/Update.vbproj; exe=Update.exe ;;
  011*) proj=011_test/src/test.vbproj; exe=伪原创.exe ;;
  *) echo "usage: $0 003|004|005|008|011" >&2; exit 2 ;;
esac
dotnet build "$root/stubs/web/web.vbproj" -v q -nologo >/dev/null
dotnet build "$root/$proj" -v q -nologo >/dev/null
if [ "$exe" = 伪原创.exe ]; then bash "$root/scripts/mariadb.sh"; fi
port=${WEB_PORT:-8118}
mono "$root/stubs/web/bin/Debug/web.exe" --port "$port" --corpus "$root/stubs/web/corpus" --static "${WEB_STATIC:-$root/stubs/web/static}" &
web=$!
trap 'kill $web 2>/dev/null' EXIT
# The programs were written for a Chinese Windows (code page 936): run them in the zh_CN.GBK locale.
export http_proxy=http://127.0.0.1:$port MONO_IOMAP=all LANG=zh_CN.GBK LC_ALL=zh_CN.GBK
cd "$root/$(dirname "$proj")/bin/Debug"
# A program started by a path written with "\" (Shell: the updater, 003's companion programs in baidukey\, linkbuilder\
# and wyc\) gets from Mono the folder up to the last "/" as its base: its dlls are found through MONO_PATH.
export MONO_PATH=$PWD
for sub in baidukey linkbuilder wyc; do if [ -d "$sub" ]; then MONO_PATH=$MONO_PATH:$PWD/$sub; fi; done
# 005 reads its link index and link-resource library (SQL Server) from databases made beside it from the corpus.
case "$1" in 005*) mono "$root/stubs/web/bin/Debug/web.exe" --corpus "$root/stubs/web/corpus" --linkdb . ;; esac
# 004 (on its own and in 003's baidukey\) reads its keyword index (SQL Server) from a database made beside it from the corpus.
case "$1" in 004*) mono "$root/stubs/web/bin/Debug/web.exe" --corpus "$root/stubs/web/corpus" --fennerdb . ;;
  003*) mono "$root/stubs/web/bin/Debug/web.exe" --corpus "$root/stubs/web/corpus" --fennerdb baidukey ;; esac
status=0
if [ -n "${DISPLAY:-}" ]; then mono "$exe" || status=$?; else xvfb-run -a mono "$exe" || status=$?; fi
# The updater and the programs a program starts (Shell) outlive it: the web stand-in stays until they have ended too.
started() {
  for p in /proc/[0-9]*; do
    grep -qsa "http_proxy=http://127.0.0.1:$port" "$p/environ" && grep -qsa mono "$p/cmdline" && return 0
  done
  return 1
}
while started; do sleep 1; done
exit $status
