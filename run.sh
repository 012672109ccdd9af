#!/bin/bash
# この機械で EzML.exe (./run.sh ezml) や Setup.exe (./run.sh setup [/r|/x]) を起動する。
# DISPLAY があればその画面に、なければ Xvfb の上に出す。
set -eu
cd "$(dirname "$0")"
case "${1:-}" in
  ezml)  PROJ=001_EzMLCK/src/EzMLCK.vbproj; EXE=EzML.exe ;;
  setup) PROJ=002_Setup/src/Setup.vbproj; EXE=Setup.exe ;;
  *) echo "usage: $0 ezml | setup [/r|/x]" >&2; exit 2 ;;
esac
shift
dotnet build "$PROJ" -nologo -v q
cd "$(dirname "$PROJ")/bin/Debug"
export MONO_IOMAP=all
# Windows には必ずあるデスクトップとアンインストール情報のキー、ログファイル出力のフォルダ
# (clsDebugLog の C:\EzMailCheckerLog\ は Mono ではこのフォルダの下の C:/EzMailCheckerLog) を用意する。
# 一時フォルダにコピーされた Setup.exe (/r) には .config がないので、代役の DLL を先に読ませる
mkdir -p "$HOME/Desktop" "C:/EzMailCheckerLog" "${MONO_REGISTRY_PATH:=$HOME/.mono/registry}/LocalMachine/software/microsoft/windows/currentversion/uninstall"
export MONO_REGISTRY_PATH LD_PRELOAD=$PWD/libwin32stub.so
if [ -n "${DISPLAY:-}" ]; then
  exec mono "$EXE" "$@"
else
  exec xvfb-run -a -s "-screen 0 1024x768x24" mono "$EXE" "$@"
fi
